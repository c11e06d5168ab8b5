' Turns pixel dimensions into an aspect-ratio label and turns gigabyte size strings into short
' numbers. Both functions catch every exception, pass the message and their inputs to LogsForm_Add
' as an error, and return a fallback string instead of throwing.
Partial Module MediaTools

    Function CalculateAspectRatio(Width As Integer, Height As Integer, ShowType As AspectShow) As String
        Try
            ' Integer / Integer yields a Double, so a zero Height gives a non-finite value rather
            ' than an exception, and that value falls to Case Else. The text matched below is this
            ' two-place rounding, e.g. 1920x1080 gives 1.777... and becomes "1.78".
            Dim Ratio As String = CStr(Math.Round(Width / Height, 2))
            Dim Result As String = ""
            ' ModernYes prefers familiar names such as 16:9, ModernNo keeps the decimal form, and
            ' any other ShowType returns the bare rounded number without ":1".
            Select Case ShowType
                Case AspectShow.ModernYes
                    Select Case Ratio
                        Case "1.78" : Result = "16:9"
                        Case "1.33" : Result = "4:3"
                        Case "1.85606060606061" : Result = "2.35:1"
                        Case "2.35106060606061" : Result = "2.35:1"
                        Case "2.20" : Result = "2.2:1"
                        Case "1.56" : Result = "1.56:1"
                        Case "0.75" : Result = "3:4"
                        Case "2.35" : Result = "2.35:1"
                        Case "1.85" : Result = "1.85:1"
                        Case "2.39" : Result = "2.39:1"
                        Case "1.37" : Result = "1.37:1"
                        Case "1.6" : Result = "16:10"
                        Case "1.25" : Result = "5:4"
                        ' Unlisted ratios are shown as a decimal to one, e.g. 1000x700 gives 1.43
                        ' and then "1.43:1".
                        Case Else : Result = Ratio & ":1"
                    End Select
                Case AspectShow.ModernNo
                    Select Case Ratio
                        Case "1.777777777777778" : Result = "1.78:1"
                        Case "1.333333333333333" : Result = "1.33:1"
                        Case "1.85606060606061" : Result = "1.86:1"
                        Case "2.35106060606061" : Result = "2.35:1"
                        Case "2.20" : Result = "2.20:1"
                        Case "1.56" : Result = "1.56:1"
                        Case "0.75" : Result = "0.75:1"
                        Case "2.35" : Result = "2.35:1"
                        Case "1.85" : Result = "1.85:1"
                        Case "2.39" : Result = "2.39:1"
                        Case "1.37" : Result = "1.37:1"
                        Case "1.6" : Result = "1.60:1"
                        Case "1.25" : Result = "1.25:1"
                        Case Else : Result = Ratio & ":1"
                    End Select
                Case Else
                    Return Ratio
            End Select
            Return Result
        Catch ex As Exception
            LogsForm_Add(ex.Message & " - Width : " & Width.ToString & " - Height : " & Height.ToString & " - ShowType : " & ShowType.ToString & " - from Method [CalculateAspectRatio]", LogsSection.ErrorMsg)
            ' An empty string tells the caller the ratio could not be computed.
            Return ""
        End Try
    End Function

    Function BytesConvert(value As String) As String
        Try
            If value.Contains("GB") Then
                ' Removes every "GB" case-sensitively, so "3.456GB" becomes "3.456", while a
                ' lowercase "gb" stays and makes CDbl fail.
                value = Replace(value, "GB", "", 1, -1, CompareMethod.Binary)
            End If
            ' CDbl parses with the current culture and throws on non-numeric text, which the Catch
            ' turns into "0".
            Dim Size As Double = CDbl(value)
            ' "0.##" keeps at most two decimals and drops trailing zeros: 3.456 gives "3.46", and
            ' 2.0 gives "2".
            Return Size.ToString("0.##")
        Catch ex As Exception
            LogsForm_Add(ex.Message & " - value : " & value.ToString & " - from Method [BytesConvert]", LogsSection.ErrorMsg)
            Return CStr(0)
        End Try
    End Function

End Module
