' Builds the DVD menu preview on Panel_Main from the design tags held in Current_TemplateSource.
' For an auto template it first brings the ";"-joined button texts in line with FileList, checks
' the background music and user background files, and chooses the background image. It then draws
' one bitmap per page up to Current_Page: background, optional title, and for each slot a
' screenshot, frame and text, plus next and previous buttons. While drawing, it places overlay
' controls through AddLabel and AddSelectImage. A non-auto template only shows its background
' image and disables the settings panel, and any exception is shown in a message box and logged.
Option Strict Off
Option Explicit On
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Partial Public Class frmDVDSelectMenu
    Inherits Form

#Region "Create Menu"
    Private Sub CreateMenuPreview()
        Dim buttontext As String
        Dim Img1 As Image
        Dim titleindex As Integer
        Dim buttontexts() As String
        Dim creatingbmp As Bitmap
        Dim g As Graphics
        Dim titlefont As Font
        Dim titlecolor() As String
        Dim titley As Integer
        Dim titlex As Integer
        Dim defaulttitle As String
        Dim labelsize As SizeF
        Dim buttoncount As Integer
        Dim titleposition As String
        Dim rightsize As SizeF
        Dim centersize As SizeF
        Dim titleImage() As String
        Dim screenshotpos() As String
        Dim FontText As Font
        Dim textcolor() As String
        Dim textname As String
        Dim textsize As SizeF
        Dim posx As Integer
        Dim posy As Integer
        Dim textalign As String
        Dim nextbutton() As String
        Dim previousbutton() As String
        Dim MenuImage As Image = Nothing

        Try
            ' Only a template whose Is_Auto tag is "True" is composed here; any other value takes
            ' the Else branch, which disables every control in Panel_MenuSetting.
            If GetDVDMenuDesignTag(Current_TemplateSource, "Is_Auto", "") = "True" Then
' Target of the GoTo below, which returns here after emptying the Button_Text tag, so the second
' pass always takes the first branch and rebuilds the tag.
BuildButtonText:
                buttontext = ""
                If GetDVDMenuDesignTag(Current_TemplateSource, "Button_Text", "") = "" Then
                    ' ButtonTextUser is built from the video titles when empty or when its count
                    ' no longer matches the videos; otherwise texts held there are reused.
                    If ButtonTextUser = "" OrElse UBound(Split(ButtonTextUser, ";")) + 1 <> FileList.Count Then
                        For i As Integer = 0 To FileList.Count - 1
                            If buttontext <> "" Then
                                buttontext &= ";"
                            End If
                            ' Joining with ";" while each title has its semicolons replaced keeps
                            ' the part count equal to FileList.Count, which the count checks above
                            ' and below depend on.
                            buttontext &= VideoTextAdd(FileList.GetTitle(i))
                        Next
                        ButtonTextUser = buttontext
                    End If
                    ' The tag is written back even when ButtonTextUser was reused, so the Split
                    ' further down always reads the texts chosen here.
                    Current_TemplateSource = SetDVDMenuDesignTag(Current_TemplateSource, "Button_Text", ButtonTextUser)
                ElseIf UBound(Split(GetDVDMenuDesignTag(Current_TemplateSource, "Button_Text", ""), ";")) + 1 <> FileList.Count Then
                    Current_TemplateSource = SetDVDMenuDesignTag(Current_TemplateSource, "Button_Text", "")
                    GoTo BuildButtonText
                End If

                ' A music path is checked only when one is set; a missing file resets the browse
                ' button to its add state and clears the tag, so the preview still goes on without
                ' it.
                If GetDVDMenuDesignTag(Current_TemplateSource, "Background_Music", "") <> "" Then
                    If My.Computer.FileSystem.FileExists(GetDVDMenuDesignTag(Current_TemplateSource, "Background_Music", "")) Then
                        TextBox_Music.Text = GetDVDMenuDesignTag(Current_TemplateSource, "Background_Music", "")
                        Button_MusicBrowse.Tag = "remove"
                        Button_MusicBrowse.BackColor = SkinColors.Color_Button_Remove
                        Button_MusicBrowse.Image = My.Resources.dvd_menu_remove
                    Else
                        MessageBox.Show(My.Resources.GlobalString.OpenPreset_FileNotFound & ": " & GetDVDMenuDesignTag(Current_TemplateSource, "Background_Music", ""), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Button_MusicBrowse.Tag = "nothing"
                        Button_MusicBrowse.Image = My.Resources.dvd_menu_add
                        Button_MusicBrowse.BackColor = SkinColors.Color_Button_Add
                        TextBox_Music.Text = My.Resources.GlobalString.frmDVDSelectMenu_frmDVDSelectMenu_Load_AddBackgroundMusic
                        Current_TemplateSource = SetDVDMenuDesignTag(Current_TemplateSource, "Background_Music", "")
                    End If
                End If

                Img1 = Nothing
                ' Settings controls are enabled here and disabled in the non-auto branch, so
                ' switching templates toggles them.
                For i As Integer = 0 To Panel_MenuSetting.Controls.Count - 1
                    Panel_MenuSetting.Controls(i).Enabled = True
                Next

                If GetDVDMenuDesignTag(Current_TemplateSource, "User_Background", "") <> "" Then
                    If My.Computer.FileSystem.FileExists(GetDVDMenuDesignTag(Current_TemplateSource, "User_Background", "")) Then
                        TextBox_Background.Text = GetDVDMenuDesignTag(Current_TemplateSource, "User_Background", "")
                        Button_BackgroundBrowse.Tag = "remove"
                        Button_BackgroundBrowse.Image = My.Resources.dvd_menu_remove
                        Button_BackgroundBrowse.BackColor = SkinColors.Color_Button_Remove
                        ' The loaded file is stretched to 1024x768, and Using disposes the source
                        ' image once the resized copy is made.
                        Using SourceImage As Image = Image.FromFile(TextBox_Background.Text)
                            UserBackgroundImage = ResizeImage(SourceImage, New Size(1024, 768), ImageSizeStyle.Stretch)
                        End Using
                    Else
                        MessageBox.Show(My.Resources.GlobalString.OpenPreset_FileNotFound & ": " & GetDVDMenuDesignTag(Current_TemplateSource, "User_Background", ""), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Button_BackgroundBrowse.Tag = "nothing"
                        Button_BackgroundBrowse.Image = My.Resources.dvd_menu_add
                        Button_BackgroundBrowse.BackColor = SkinColors.Color_Button_Add
                        TextBox_Background.Text = My.Resources.GlobalString.frmDVDSelectMenu_frmDVDSelectMenu_Load_ChangeBackgroundPicture
                        Current_TemplateSource = SetDVDMenuDesignTag(Current_TemplateSource, "User_Background", "")
                        UserBackgroundImage = Nothing
                    End If
                End If

                ' The "remove" tag marks that a user background was loaded and takes priority
                ' over the template image.
                If Button_BackgroundBrowse.Tag = "remove" Then
                    Img1 = UserBackgroundImage
                Else
                    Img1 = MenuImageRes.GetImage(GetDVDMenuDesignTag(Current_TemplateSource, "Background_Image", ""))
                End If

                ' Pages are rounded up, for example 7 videos at 3 per page gives 7 / 3 = 2.33, so
                ' 3 pages.
                TotalMenuPage = CInt(Math.Ceiling(FileList.Count / Val(GetDVDMenuDesignTag(Current_TemplateSource, "TitlePerPage", ""))))
                ' titleindex is not reset per page, so each page continues from the title after
                ' the last one drawn on the page before.
                titleindex = 0
                buttontexts = Split(GetDVDMenuDesignTag(Current_TemplateSource, "Button_Text", ""), ";")

                ' Every page from 1 to Current_Page is drawn in turn only to advance titleindex;
                ' each bitmap replaces the one before, so only the Current_Page bitmap is kept.
                For page As Integer = 1 To Current_Page
                    creatingbmp = New Bitmap(CanvasWidth, CanvasHeight)
                    g = Graphics.FromImage(creatingbmp)
                    g.Clear(Color.Transparent)
                    ' The chosen background is stretched over the whole canvas before anything
                    ' else is drawn on top.
                    g.DrawImage(Img1, 0, 0, creatingbmp.Width, creatingbmp.Height)
                    titlefont = SetFont(GetDVDMenuDesignTag(Current_TemplateSource, "TitleFont", ""), CSng(GetDVDMenuDesignTag(Current_TemplateSource, "TitleFontSize", "")) / MainModule.DVDTemplateTitleFontSizeSplit, GetDVDMenuDesignTag(Current_TemplateSource, "TitleFontStyle", ""))

                    ' The colour tag holds four ";"-separated numbers passed to Color.FromArgb in
                    ' alpha, red, green, blue order.
                    titlecolor = Split(GetDVDMenuDesignTag(Current_TemplateSource, "TitleFontColor", ""), ";")
                    titley = CInt(Val(GetDVDMenuDesignTag(Current_TemplateSource, "TitleY", "")))

                    titlex = 0
                    defaulttitle = "Menu Title"
                    titleposition = GetDVDMenuDesignTag(Current_TemplateSource, "TitlePosition", "")
                    ' Custom uses TitleX, Left sits 20 pixels in, and Right and Center measure the
                    ' title; any other value leaves titlex at 0.
                    If titleposition = "Custom" Then
                        titlex = CInt(Val(GetDVDMenuDesignTag(Current_TemplateSource, "TitleX", "")))
                    ElseIf titleposition = "Left" Then
                        titlex = 20
                    ElseIf titleposition = "Right" Then
                        rightsize = New SizeF
                        If DVDTitle = "" Then
                            rightsize = g.MeasureString(defaulttitle, titlefont)
                        Else
                            rightsize = g.MeasureString(DVDTitle, titlefont)
                        End If
                        ' Right alignment keeps a 20 pixel margin, for example a canvas of 720 and
                        ' a title 200 wide gives 720 - 200 - 20 = 500.
                        titlex = CInt(CanvasWidth - rightsize.Width - 20)
                    ElseIf titleposition = "Center" Then
                        centersize = New SizeF
                        If DVDTitle = "" Then
                            centersize = g.MeasureString(defaulttitle, titlefont)
                        Else
                            centersize = g.MeasureString(DVDTitle, titlefont)
                        End If
                        ' Centering halves both widths, for example 720 / 2 - 200 / 2 = 260.
                        titlex = CInt(CanvasWidth / 2 - centersize.Width / 2)
                    End If

                    g.SmoothingMode = SmoothingMode.HighQuality
                    g.TextRenderingHint = TextRenderingHint.AntiAliasGridFit
                    g.CompositingQuality = CompositingQuality.HighQuality

                    If GetDVDMenuDesignTag(Current_TemplateSource, "Has_Title", "") = "True" Then
                        ' The title is drawn at the computed position, while measuring uses "Menu
                        ' Title" when DVDTitle is empty, so the label below still gets a size.
                        g.DrawString(DVDTitle, titlefont, New SolidBrush(Color.FromArgb(CInt(Val(titlecolor(0))), CInt(Val(titlecolor(1))), CInt(Val(titlecolor(2))), CInt(Val(titlecolor(3))))), titlex, titley)
                    End If

                    labelsize = New SizeF
                    If GetDVDMenuDesignTag(Current_TemplateSource, "Has_Title", "") = "True" Then
                        If DVDTitle <> "" Then
                            labelsize = g.MeasureString(DVDTitle, titlefont)
                        Else
                            labelsize = g.MeasureString(defaulttitle, titlefont)
                        End If
                        ' The label covers the measured title area and is tagged
                        ' "Label_DVDMenu_Disc".
                        AddLabel(titlex, titley, CInt(labelsize.Width), CInt(labelsize.Height), "Label_DVDMenu_Disc")
                    End If

                    buttoncount = 0
                    ' The slot number is a Double, and its ToString gives "1", "2" and so on for
                    ' whole values, which form tag names such as "TitleImage_1".
                    For titlenumber As Double = 1 To Val(GetDVDMenuDesignTag(Current_TemplateSource, "TitlePerPage", ""))
                        buttoncount += 1
                        ' TitleImage holds x;y;width;height;image name, and ScreenShot holds
                        ' x;y;width;height.
                        titleImage = Split(GetDVDMenuDesignTag(Current_TemplateSource, "TitleImage_" & titlenumber.ToString, ""), ";")
                        screenshotpos = Split(GetDVDMenuDesignTag(Current_TemplateSource, "ScreenShot_" & titlenumber.ToString, ""), ";")
                        ' The screenshot of the current title is fitted into 320x240 with the
                        ' Center style and then scaled into the slot's screenshot rectangle; Using
                        ' disposes the resized copy.
                        Using ResizedShot As Image = ResizeImage(FileList.GetScreenShot(titleindex), New Size(320, 240), ImageSizeStyle.Center)
                            g.DrawImage(ResizedShot, CInt(screenshotpos(0)), CInt(screenshotpos(1)), CInt(screenshotpos(2)), CInt(screenshotpos(3)))
                        End Using
                        ' The frame image is drawn over the screenshot, and a selectable overlay
                        ' is added with a per-slot tag so it can be found and removed later.
                        g.DrawImage(MenuImageRes.GetImage(titleImage(4)), CInt(titleImage(0)), CInt(titleImage(1)), CInt(titleImage(2)), CInt(titleImage(3)))
                        AddSelectImage(CInt(Val(titleImage(0))), CInt(Val(titleImage(1))), CInt(Val(titleImage(2))), CInt(Val(titleImage(3))), "Type_Title_Button_Background_" & titlenumber.ToString)

                        If GetDVDMenuDesignTag(Current_TemplateSource, "Has_Button_Text", "") = "True" Then
                            ' Button text uses the title font and size, divided by
                            ' DVDTemplateVideoTitleFontSizeSplit instead of the title divisor.
                            FontText = SetFont(GetDVDMenuDesignTag(Current_TemplateSource, "TitleFont", ""), CSng(GetDVDMenuDesignTag(Current_TemplateSource, "TitleFontSize", "")) / MainModule.DVDTemplateVideoTitleFontSizeSplit, GetDVDMenuDesignTag(Current_TemplateSource, "TitleFontStyle", ""))
                            textcolor = Split(GetDVDMenuDesignTag(Current_TemplateSource, "TextFontColor", ""), ";")
                            textname = buttontexts(titleindex)
                            ' Long texts are cut and given an ellipsis, for example a limit of 10
                            ' turns "Holiday at the sea" into "Holiday at...".
                            If Len(textname) > Val(GetDVDMenuDesignTag(Current_TemplateSource, "Title_Max_Length", "")) Then
                                textname = Strings.Left(textname, CInt(Val(GetDVDMenuDesignTag(Current_TemplateSource, "Title_Max_Length", "")))) & "..."
                            End If
                            textsize = New SizeF
                            textsize = g.MeasureString(textname, FontText)

                            posx = 0
                            textalign = GetDVDMenuDesignTag(Current_TemplateSource, "TitleAlign", "")
                            ' Center alignment centers the text on the frame width, for example x
                            ' 100, width 200, text 80 and offset 0 gives 100 + 100 - 40 = 160;
                            ' other values align to the frame's left edge plus TitleOffsetX.
                            If textalign = "Center" Then
                                posx = CInt(Val(titleImage(0)) + (Val(titleImage(2)) / 2 - textsize.Width / 2) + Val(GetDVDMenuDesignTag(Current_TemplateSource, "TitleOffsetX", "")))
                            Else
                                posx = CInt(Val(titleImage(0)) + Val(GetDVDMenuDesignTag(Current_TemplateSource, "TitleOffsetX", "")))
                            End If
                            ' Text sits below the frame, for example y 50, height 150 and offset
                            ' 10 gives 210.
                            posy = CInt(Val(titleImage(1)) + Val(titleImage(3)) + Val(GetDVDMenuDesignTag(Current_TemplateSource, "LayoutOffSetY", "")))

                            g.DrawString(textname, FontText, New SolidBrush(Color.FromArgb(CInt(textcolor(0)), CInt(textcolor(1)), CInt(textcolor(2)), CInt(textcolor(3)))), posx, posy)
                            ' The label starts LayoutOffSetX right of the frame, is the frame
                            ' width plus LayoutOffSetX wide, and is as tall as the measured text.
                            AddLabel(CInt(Val(titleImage(0)) + Val(GetDVDMenuDesignTag(Current_TemplateSource, "LayoutOffSetX", ""))), posy, CInt(Val(titleImage(2)) + Val(GetDVDMenuDesignTag(Current_TemplateSource, "LayoutOffSetX", ""))), CInt(textsize.Height), "Label_DVDMenu_" & titlenumber.ToString)
                        End If

                        titleindex += 1
                        ' After the last title, the overlays of the remaining slots on this page
                        ' are removed by tag, for example 7 titles at 3 per page leaves slots 2
                        ' and 3 of page 3 empty.
                        If titleindex = TotalTitle Then
                            Try
                                For removenumber As Double = titlenumber + 1 To Val(GetDVDMenuDesignTag(Current_TemplateSource, "TitlePerPage", ""))
                                    ' Iterating backwards means RemoveAt never shifts an index
                                    ' that has not been checked yet.
                                    For j As Integer = Panel_Main.Controls.Count - 1 To 0 Step -1
                                        If Panel_Main.Controls(j).Tag = "Type_Title_Button_Background_" & removenumber.ToString Then
                                            Panel_Main.Controls.RemoveAt(j)
                                        End If
                                    Next
                                    For j As Integer = Panel_Main.Controls.Count - 1 To 0 Step -1
                                        If Panel_Main.Controls(j).Tag = "Label_DVDMenu_" & removenumber.ToString Then
                                            Panel_Main.Controls.RemoveAt(j)
                                        End If
                                    Next
                                Next
                                ' Leaves the slot loop so no screenshot is requested past the last
                                ' title; any exception during removal is swallowed by the empty
                                ' Catch.
                                Exit For
                            Catch
                            End Try
                        End If
                    Next

                    ' Page buttons are drawn only when there is more than one page, and both
                    ' appear on every page.
                    If TotalMenuPage > 1 Then
                        nextbutton = Split(GetDVDMenuDesignTag(Current_TemplateSource, "Next_Button", ""), ";")
                        g.DrawImage(MenuImageRes.GetImage(nextbutton(4)), CInt(nextbutton(0)), CInt(nextbutton(1)), CInt(nextbutton(2)), CInt(nextbutton(3)))
                        AddSelectImage(CInt(Val(nextbutton(0))), CInt(Val(nextbutton(1))), CInt(Val(nextbutton(2))), CInt(Val(nextbutton(3))), "Button_Menu_NextPage")
                        previousbutton = Split(GetDVDMenuDesignTag(Current_TemplateSource, "Previous_Button", ""), ";")
                        g.DrawImage(MenuImageRes.GetImage(previousbutton(4)), CInt(previousbutton(0)), CInt(previousbutton(1)), CInt(previousbutton(2)), CInt(previousbutton(3)))
                        AddSelectImage(CInt(Val(previousbutton(0))), CInt(Val(previousbutton(1))), CInt(Val(previousbutton(2))), CInt(Val(previousbutton(3))), "Button_Menu_BackPage")
                    End If

                    ' The Graphics object is released, and the previous page's bitmap is disposed
                    ' before being replaced, so only one bitmap is held at a time.
                    g.Dispose()
                    If MenuImage IsNot Nothing Then MenuImage.Dispose()
                    MenuImage = creatingbmp
                Next

                ' If Current_Page is below 1 the loop never runs and MenuImage stays Nothing.
                Panel_Main.BackgroundImage = MenuImage
            Else
                Panel_Main.BackgroundImage = MenuImageRes.GetImage(GetDVDMenuDesignTag(Current_TemplateSource, "Background_Image", ""))
                For i As Integer = 0 To Panel_MenuSetting.Controls.Count - 1
                    Panel_MenuSetting.Controls(i).Enabled = False
                Next
            End If
        Catch ex As Exception
            ' Any failure while composing stops the preview at that point, then is reported to the
            ' user and written to the log.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogsForm_Add(ex.Message & vbNewLine, LogsSection.ErrorMsg)
        End Try
    End Sub
#End Region

    ' Menu button texts are joined with ";", so a title keeps none of its own.
    Private Function VideoTextAdd(Title As String) As String
        ' For example "Part 1; Intro" becomes "Part 1, Intro".
        Return Replace(Title, ";", ",")
    End Function
End Class
