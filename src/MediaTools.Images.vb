' Provides image helpers for resizing, recoloring and fit-inside size math, a shared progress
' dialog, and a lookup of per-format tag values stored in resources. ResizeImage picks target
' dimensions by size style and then redraws the image with bicubic interpolation, while
' Calc_ScaleSize repeats the fit-inside math without drawing. WaitForm_Show disables the owner
' form, stores it in WaitForm_ShowedForm and shows frmWait, WaitForm_Update refreshes its labels
' and progress, and WaitForm_Hide re-enables that stored form, so Show must come before Hide.
' Errors are caught and logged through LogsForm_Add with a fallback return value, except in
' Calc_ScaleSize, which returns the original size without logging.
Imports System.Threading, VideoConverterPro.MediaTools
Imports Microsoft.Win32
Imports VideoConverterPro.GlobalClass

Partial Module MediaTools
#Region "Globals"
#End Region

#Region "Images"
    ''' <summary>
    ''' Returns Nothing for a null image or for any exception. The bitmap keeps the scaled size, so
    ''' with AutoCropping it can be larger than the box in one dimension, because no cropping
    ''' happens here.
    ''' </summary>
    Public Function ResizeImage(image As Image, size As Size, Optional PreserveAspectRatio As ImageSizeStyle = ImageSizeStyle.AutoResize) As Image
        Try
            If IsNothing(image) Then Return Nothing

            Dim NewWidth As Integer
            Dim NewHeight As Integer

            Select Case PreserveAspectRatio

                Case ImageSizeStyle.AutoResize
                    Dim imageWidth As Integer = image.Width
                    Dim imageHeight As Integer = image.Height

                    Dim percentWidth As Single = CSng(size.Width) / CSng(imageWidth)
                    Dim percentHeight As Single = CSng(size.Height) / CSng(imageHeight)

                    ' The smaller ratio makes the image fit inside the box: 800x600 into 400x400
                    ' gives ratios 0.5 and 0.667, so 0.5 is used and the result is 400x300.
                    Dim percent As Single = If(percentHeight < percentWidth, percentHeight, percentWidth)

                    NewWidth = CInt(imageWidth * percent)
                    NewHeight = CInt(imageHeight * percent)

                Case ImageSizeStyle.AutoCropping
                    Dim imageWidth As Integer = image.Width
                    Dim imageHeight As Integer = image.Height

                    Dim percentWidth As Single = CSng(size.Width) / CSng(imageWidth)
                    Dim percentHeight As Single = CSng(size.Height) / CSng(imageHeight)

                    ' The larger ratio makes the image cover the box: the same 800x600 into
                    ' 400x400 uses 0.667, which gives 533x400.
                    Dim percent As Single = If(percentHeight < percentWidth, percentWidth, percentHeight)

                    NewWidth = CInt(imageWidth * percent)
                    NewHeight = CInt(imageHeight * percent)

                Case ImageSizeStyle.Stretch
                    NewWidth = size.Width
                    NewHeight = size.Height

                Case ImageSizeStyle.Center
                    Dim imageWidth As Integer = image.Width
                    Dim imageHeight As Integer = image.Height

                    ' Fits the image inside a box two thirds the size: 400x400 becomes 266.67 per
                    ' side, so 800x600 scales by 0.333 to 267x200.
                    Dim percentWidth As Single = CSng(size.Width / 1.5) / imageWidth
                    Dim percentHeight As Single = CSng(size.Height / 1.5) / imageHeight

                    Dim percent As Single = If(percentHeight < percentWidth, percentHeight, percentWidth)

                    NewWidth = CInt(imageWidth * percent)
                    NewHeight = CInt(imageHeight * percent)
            End Select

            ' A zero or negative dimension makes Bitmap throw, and a zero source dimension
            ' overflows CInt earlier; both end in the catch and return Nothing.
            Dim newImage As New Bitmap(NewWidth, NewHeight)

            'Værktøj til manipulation mm.
            Using newGraphics As Graphics = Graphics.FromImage(newImage)
                newGraphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                'Tegner billede mm.
                newGraphics.DrawImage(image, 0, 0, NewWidth, NewHeight)
            End Using

            Return newImage

        Catch ex As Exception
            '
            LogsForm_Add(ex.Message + " - " + size.Width.ToString + " - " + size.Height.ToString + " - " + PreserveAspectRatio.ToString + vbCrLf, LogsSection.ErrorMsg)
            '
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Works on a clone so the input image is left unchanged, and returns the input itself if
    ''' anything fails.
    ''' </summary>
    Public Function ReplaceImageColor(Image As Image, ColorOld As Color, ColorNew As Color, Tolerance As Integer) As Image
        Try
            'Definerer et billede-objekt som Bitmap
            Dim img As Bitmap = CType(Image.Clone(), Bitmap)

            Dim rFrom As Integer
            Dim rTo As Integer
            Dim gFrom As Integer
            Dim gTo As Integer
            Dim bFrom As Integer
            Dim bTo As Integer

            ' Each channel gets its own range clamped to 0..255: R=250 with Tolerance 10 gives
            ' 240..255.
            rFrom = Math.Max(ColorOld.R - Tolerance, 0)
            'Indstiller top-og bundfarver for rød spektrum
            rTo = Math.Min(ColorOld.R + Tolerance, 255)

            'Det samme gælden for grøn
            gFrom = Math.Max(ColorOld.G - Tolerance, 0)
            gTo = Math.Min(ColorOld.G + Tolerance, 255)

            'Det samme somme gælder for blå farve
            bFrom = Math.Max(ColorOld.B - Tolerance, 0)
            bTo = Math.Min(ColorOld.B + Tolerance, 255)

            'Loop igennem hele billeder for x og y plane
            Dim xx As Integer = 0
            While xx < img.Width
                Dim yy As Integer = 0
                While yy < img.Height

                    ' Reads and writes one pixel at a time, so the cost grows with width times
                    ' height.
                    Dim c As Color = img.GetPixel(xx, yy)

                    ' A pixel matches only when all three channels are inside their ranges, and
                    ' alpha is not tested.
                    If (c.R >= rFrom) AndAlso (c.R <= rTo) Then
                        If (c.G >= gFrom) AndAlso (c.G <= gTo) Then
                            If (c.B >= bFrom) AndAlso (c.B <= bTo) Then
                                ' Only a ColorNew equal to Color.Transparent clears alpha. Any
                                ' other new color keeps each pixel's own alpha, so
                                ' semi-transparent pixels stay semi-transparent.
                                If ColorNew = Color.Transparent Then
                                    img.SetPixel(xx, yy, Color.FromArgb(0, ColorNew.R, ColorNew.G, ColorNew.B))
                                Else
                                    img.SetPixel(xx, yy, Color.FromArgb(c.A, ColorNew.R, ColorNew.G, ColorNew.B))
                                End If
                            End If
                        End If
                    End If

                    yy += 1
                End While
                xx += 1
            End While

            Return img

        Catch ex As Exception
            LogsForm_Add(ex.Message + " - " + ColorOld.ToString + " - " + ColorNew.ToString + " - " + Tolerance.ToString + vbCrLf, LogsSection.ErrorMsg)
            Return Image
        End Try
    End Function

    ''' <summary>
    ''' Uses the same fit-inside rule as AutoResize but returns only the size: 1920x1080 into
    ''' 1280x1280 scales by 0.667 to 1280x720.
    ''' </summary>
    Public Function Calc_ScaleSize(OriginalSize As Size, NewSize As Size) As Size
        Try
            Dim OrigW As Integer = OriginalSize.Width
            Dim OrigH As Integer = OriginalSize.Height

            Dim percentWidth As Single = CType(NewSize.Width, Single) / CType(OrigW, Single)
            Dim percentHeight As Single = CType(NewSize.Height, Single) / CType(OrigH, Single)

            Dim Percent As Single
            If percentHeight < percentWidth = True Then
                Percent = percentHeight
            Else
                Percent = percentWidth
            End If

            ' The Single-to-Integer conversion rounds rather than truncates. A zero original
            ' dimension produces Infinity or NaN here, the conversion throws, and the catch
            ' returns the original size.
            Dim NewW As Integer = OrigW * Percent
            Dim NewH As Integer = OrigH * Percent
            Return New Size(NewW, NewH)

        Catch ex As Exception
            Return New Size(OriginalSize.Width, OriginalSize.Height)
        End Try
    End Function
#End Region

#Region "WaitForm"
    Public Sub WaitForm_Show(ShowOnForm As Form, Optional ProgressMaxValue As Long = 100, Optional EnabledCancelButton As Boolean = True)
        Try
            Dim WaitFormObj = frmWait

            ' Only acts while frmWait is hidden, so a nested call keeps the first owner, maximum
            ' and cancel setting.
            If WaitFormObj.Visible = False Then
                WaitForm_PushedCancel = False

                WaitFormObj.Text = My.Resources.GlobalString.WaitForm_Show_PleaseWait
                ' A ProgressMaxValue above the Integer range throws on this line, and the error is
                ' only logged.
                WaitFormObj.ProgressBar1.Maximum = CInt(ProgressMaxValue)
                WaitFormObj.lbl_WaitFile.Visible = True
                WaitFormObj.lbl_WaitFileNo.Visible = True

                WaitFormObj.Cmd_Cancel.Enabled = EnabledCancelButton
                WaitFormObj.ProgressBar1.Style = ProgressBarStyle.Continuous

                WaitForm_ShowedForm = ShowOnForm
                ' The owner stays disabled until WaitForm_Hide re-enables the form saved just
                ' above.
                ShowOnForm.Enabled = False

                WaitFormObj.Show(ShowOnForm)
                WaitFormObj.Refresh()
            End If

            WaitFormObj = Nothing

        Catch ex As Exception
            LogsForm_Add(ex.Message + " - WaitForm_Show" + vbCrLf, LogsSection.ErrorMsg)
        End Try
    End Sub

    Public Sub WaitForm_Update(Title_1 As String, Title_2 As String, ProgressValue As Long)
        Try
            Dim WaitFormObj = frmWait
            WaitFormObj.Text = My.Resources.GlobalString.WaitForm_Show_PleaseWait
            WaitFormObj.lbl_WaitFile.Text = Title_1
            WaitFormObj.lbl_WaitFileNo.Text = Title_2

            ' A value outside Minimum..Maximum switches the bar to Marquee. Only a later
            ' WaitForm_Show on a hidden form sets it back to Continuous, so later valid values
            ' update Value while the bar keeps the Marquee style.
            If ProgressValue <= WaitFormObj.ProgressBar1.Maximum And ProgressValue >= WaitFormObj.ProgressBar1.Minimum Then
                WaitFormObj.ProgressBar1.Value = CInt(ProgressValue)
            Else
                WaitFormObj.ProgressBar1.Style = ProgressBarStyle.Marquee
            End If

            WaitFormObj.Refresh()
            WaitFormObj = Nothing

        Catch ex As Exception
            LogsForm_Add(ex.Message + " - WaitForm_Update" + vbCrLf, LogsSection.ErrorMsg)
        End Try
    End Sub

    Public Sub WaitForm_Hide()
        Try
            ' Does nothing unless the dialog is showing, and relies on WaitForm_ShowedForm set by
            ' WaitForm_Show.
            If frmWait.Visible Then
                WaitForm_ShowedForm.Enabled = True
                ' Mono ignores Close while another form is modal (FrmDownload adding its download).
                frmWait.Hide()
                frmWait.Close()
                ' Returns focus to the owner that was re-enabled above.
                WaitForm_ShowedForm.Activate()
            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message + " - WaitForm_Hide" + vbCrLf, LogsSection.ErrorMsg)
        End Try
    End Sub
#End Region

#Region "FormatInfo"
    ''' <summary>
    ''' Finds the resource named after the lowercased FormatTitle, reads it as a comma-separated
    ''' list of "tag...value" entries, and returns the value for TagInfo in lowercase.
    ''' </summary>
    Public Function GetFormatInfo(FormatTitle As String, TagInfo As String) As String
        Dim R_txt As String = "Normal"

        Try
            Dim StrList() As String
            Dim i As Integer
            Dim n As String
            Dim NameL As String

            NameL = FormatTitle
            ' A title that starts with a digit gets a leading underscore before the lookup;
            ' otherwise "DVD_AVI" inside the title is replaced with "v3".
            If IsNumeric(Left(NameL, 1)) Then
                NameL = "_" + NameL
            Else
                NameL = Replace(NameL, "DVD_AVI", "v3")
            End If

            ' A missing resource makes GetString return Nothing, so ToLower throws and the result
            ' becomes "NormalError".
            StrList = Split(My.Resources.ResourceManager.GetString(LCase(NameL)).ToLower, ",")
            i = 0

            While i < StrList.Length
                n = StrList(i)

                ' With TagInfo "Audio", the entry "audio...mp3" yields "mp3". When several entries
                ' match, the last one wins, and with no match the result stays "Normal".
                If n.StartsWith(LCase(TagInfo) + "...") Then
                    R_txt = n.Replace(LCase(TagInfo) + "...", "")
                End If
                i += 1
            End While

        Catch ex As Exception
            LogsForm_Add(ex.Message + " - " + FormatTitle + " - " + TagInfo + vbCrLf, LogsSection.ErrorMsg)
            R_txt = "NormalError"
        End Try

        ' A tag that is present but has an empty or blank value is reported as "Custom".
        If Trim(R_txt) = "" Then R_txt = "Custom"
        Return R_txt
    End Function
#End Region

End Module
