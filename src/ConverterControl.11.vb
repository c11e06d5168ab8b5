Imports System.IO
Imports System.Text

Partial Public Class ConverterControl
    Inherits EventArgs
    Implements IDisposable

#Region "DVDAuthor"

    Public Function CreateDVDAuthor(DestPath As String, TVSystem As String, AspectRatio As String, TotalTitle As Integer, TotalMenuButton As Integer) As String
        Dim Msg As String
        Try
            Msg = ""
            ' The writer cannot create missing folders, so TempFolder has to exist before the
            ' script is opened.
            If Not My.Computer.FileSystem.DirectoryExists(TempFolder) Then
                My.Computer.FileSystem.CreateDirectory(TempFolder)
            End If
            Dim AuthorScriptFilename = Path.Combine(TempFolder, "authorscript.xml")
            Dim aspect = ""
            Dim Format = ""
            Dim tilevel = ""
            Dim aspect2 = ""
            Dim Format2 = ""
            Dim tilevel2 = ""


            ' Passing False overwrites any earlier script. Encoding.Default is the system ANSI
            ' code page, so the file paths in the script are written in that encoding.
            Dim outFile As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(AuthorScriptFilename, False, System.Text.Encoding.Default)

            tilevel = "end"
            If TotalTitle = 1 Then
                'mean single title not movie
                tilevel = "pgc"
            End If

            outFile.WriteLine("<dvdauthor>")
            outFile.WriteLine("<vmgm>")
            outFile.WriteLine("<menus>")

            Format = TVSystem
            aspect = AspectRatio
            Format2 = TVSystem
            aspect2 = AspectRatio
            tilevel2 = "pgc"

            Dim rversionn As String = ""
            If DVDAuthor = "6" Then
                rversionn = "4.2"
            Else
                rversionn = DVDAuthor
            End If


            ' TVSystem and AspectRatio go into the XML verbatim and unescaped, so they must
            ' already be values the authoring tool accepts.
            outFile.WriteLine("<video format=" _
                              & ControlChars.Quote & Format & ControlChars.Quote & " aspect=" _
                              & ControlChars.Quote & aspect & ControlChars.Quote & " />")
            outFile.WriteLine("<stream>")
            outFile.WriteLine("</stream>")
            outFile.WriteLine("<pgc>")
            outFile.WriteLine("</pgc>")
            outFile.WriteLine("</menus>")
            outFile.WriteLine("</vmgm>")
            'productionvideo for titles
            outFile.WriteLine("<titleset>")
            outFile.WriteLine("<menus>")
            ' This text is written into the generated script, not into this code.
            outFile.WriteLine("<!-- root menu must include pgc -->")
            outFile.WriteLine("<video")
            outFile.WriteLine("aspect=" & ControlChars.Quote & aspect2 & ControlChars.Quote)
            outFile.WriteLine("format=" & ControlChars.Quote & TVSystem & ControlChars.Quote)
            ' When DVDAuthor is "6", nopanscan is written even for 4:3. Otherwise it is written
            ' only for 16:9.
            If DVDAuthor = "6" Then
                outFile.WriteLine("widescreen=" & ControlChars.Quote & "nopanscan" & ControlChars.Quote)
            Else
                If aspect2 = "16:9" Then
                    outFile.WriteLine("widescreen=" & ControlChars.Quote & "nopanscan" & ControlChars.Quote)
                End If
            End If
            outFile.WriteLine("/>")
            outFile.WriteLine("<stream>")
            outFile.WriteLine("</stream>")
            tilevel2 = "end"
            If TotalTitle = 1 Then
                tilevel2 = "pgc"
            End If
            outFile.WriteLine("<pgc>")
            outFile.WriteLine("</pgc>")

            outFile.WriteLine("</menus>")
            outFile.WriteLine("<titles>")
            ' This video tag is left open, so every branch below must end it with " />".
            outFile.WriteLine("<video")
            outFile.WriteLine("aspect=" & ControlChars.Quote & aspect2 & ControlChars.Quote)
            outFile.WriteLine("format=" & ControlChars.Quote & TVSystem & ControlChars.Quote)

            If DVDAuthor = "6" Then
                outFile.WriteLine("widescreen=" & ControlChars.Quote & "nopanscan" & ControlChars.Quote & " />")
            Else
                If aspect2 = "16:9" Then
                    outFile.WriteLine("widescreen=" & ControlChars.Quote & "nopanscan" & ControlChars.Quote & " />")
                Else
                    outFile.WriteLine(" />")
                End If
            End If
            Dim i As Integer = 0
            ' Title files must exist as title1.mpg to titleN.mpg in TempFolder. The last title
            ' only gets a post command when it is the sole title. With 3 titles, title1 has no
            ' post, title2 calls vmgm menu 1, and title3 has no post. A TotalTitle of 0 leaves the
            ' titles element empty.
            For i = 0 To TotalTitle - 1
                If i = 0 And TotalTitle <> 1 Then
                    outFile.WriteLine("    <pgc>")
                    outFile.WriteLine("        <vob file=" & _
                                      ControlChars.Quote & System.IO.Path.Combine(TempFolder, "title" & (i + 1).ToString & _
                                                                                 ".mpg") & ControlChars.Quote & " /> <!-- chapterrs here -->")
                    outFile.WriteLine("    </pgc>")
                Else
                    If i <> TotalTitle - 1 Then
                        outFile.WriteLine("    <pgc>")
                        outFile.WriteLine("        <vob file=" & _
                                          ControlChars.Quote & System.IO.Path.Combine(TempFolder, "title" & (i + 1).ToString & _
                                                                                     ".mpg") & ControlChars.Quote & " /> <!-- chapterrs here -->")
                        outFile.WriteLine("        <post> call vmgm menu 1; </post>")
                        outFile.WriteLine("    </pgc>")
                    Else
                        outFile.WriteLine("    <pgc>")
                        outFile.WriteLine("        <vob file=" & _
                                          ControlChars.Quote & System.IO.Path.Combine(TempFolder, "title" & (i + 1).ToString & _
                                                                                     ".mpg") & ControlChars.Quote & " /> <!-- chapterrs here -->")
                        If TotalTitle = 1 Then
                            outFile.WriteLine("        <post> call vmgm menu 1; </post>")
                        End If
                        outFile.WriteLine("<!-- to come back to title menu -->")
                        outFile.WriteLine("    </pgc>")
                    End If
                End If
            Next
            outFile.WriteLine(" </titles>")
            outFile.WriteLine("</titleset>")
            outFile.WriteLine("</dvdauthor>")
            ' The script must be complete and closed before it is handed to Run_PS2.
            outFile.Close()
            Run_PS2(AuthorScriptFilename, "", ConverterControl.ProcessReadLineMethod.ReadLine, False, False)

        Catch ex As Exception
            ' The arguments are logged so that the failing call can be reproduced. The caller only
            ' gets the localized message with the exception text.
            LogsForm_Add(ex.Message() & vbCrLf & _
            "Method Name :CreateDVDAuthor " & DestPath & "," & TVSystem & "," & AspectRatio & "," & TotalTitle.ToString & "," & TotalMenuButton.ToString & vbCrLf, LogsSection.ErrorMsg)
            Msg = My.Resources.GlobalString.ConverterControl_CreateDVDAuthor_CannotCreateDVDAuthoring & ": " & ex.Message
        End Try
        Return Msg
    End Function

#End Region

End Class
