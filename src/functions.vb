' Shared helpers for a Windows Forms UI: restyling check boxes, radio buttons and tagged buttons
' with image overlays that change on hover and check, reading INI values through kernel32,
' building paths under the startup folder, small geometry helpers, screen captures of a control,
' one-time help hints kept in settings.xml, and playing resource sounds. For restyling,
' ModingAllCBOnForm walks the control tree and hands each check box or radio button to ModingCB or
' ModingRB. These add a PictureBox whose Tag points back to its owner. Handlers on the owner reach
' the picture as Controls(0), and handlers on the picture reach the owner through Tag. State
' images come from an Elements object in the owner's Tag, or else from default resources.
Imports System.IO
Imports System.Xml
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Xml.Linq
Imports System.Media


Module Functions
    ''' <summary>
    ''' ANSI kernel32 import: ReadINI passes a space-filled string as the buffer, and the call
    ''' returns how many characters it wrote into it.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' a and b are the offset kept between the cursor and obj's corner, taken from screen
    ''' coordinates; e.g. cursor at (500, 300) with a=20, b=10 puts obj at (480, 290). Only the left
    ''' button moves it, and obj is late-bound, so any object with a settable Point Location works.
    ''' </summary>
    Sub MoveObject(ByVal e As System.Windows.Forms.MouseEventArgs, ByVal a As Integer, ByVal b As Integer, ByVal obj As Object)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim loc As New Point
            loc = Cursor.Position
            loc.X -= a
            loc.Y -= b
            obj.Location = loc
        End If
    End Sub

    ''' <summary>
    ''' Joins with a backslash, so path should not start with a separator, e.g. "data\settings.xml".
    ''' </summary>
    Function MePath(ByVal path As String) As String
        Return Application.StartupPath & "\" & path
    End Function

    ''' <summary>
    ''' GDI+ takes a path as it is, so the "\" joins become the machine's own separator.
    ''' </summary>
    Function GdiPath(ByVal path As String) As String
        Return path.Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function

    Function BoolToNum(ByVal bool As Boolean) As Integer
        ' IIf returns Object, so CInt turns the boxed 1 or 0 back into an Integer.
        Return CInt(IIf(bool = True, 1, 0))
    End Function

    ''' <summary>
    ''' Left maps to MiddleLeft, Center to MiddleCenter and any other value to MiddleRight; the
    ''' vertical part is always middle.
    ''' </summary>
    Function GetAlignFromHAlign(ByVal value As HorizontalAlignment) As ContentAlignment
        If value = HorizontalAlignment.Left Then
            Return ContentAlignment.MiddleLeft
        Else
            Return IIf(value = HorizontalAlignment.Center, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight)
        End If
    End Function

#Region "ModingForButtonAndCB"
    ''' <summary>
    ''' Each call adds another picture and another set of handlers, because nothing records that a
    ''' control was already styled, so run it once per form.
    ''' </summary>
    Sub ModingAllCBOnForm(ByVal form As Control)
        For Each cntrl As Control In form.Controls
            If TypeOf cntrl Is CheckBox Then
                ModingCB(cntrl)
            End If
            If TypeOf cntrl Is RadioButton Then
                ModingRB(cntrl)
            End If
            If TypeOf cntrl Is Button Then
                ' The Elements test comes first so the string comparison only runs on tags that
                ' are not Elements objects; only a Tag equal to "ProgramBtn" gets hover images.
                If Not TypeOf cntrl.Tag Is Elements Then
                    If cntrl.Tag = "ProgramBtn" Then
                        ModingButtons(cntrl)
                    End If
                End If
            End If
            ' Recursion runs for every control, so children of containers and of styled controls
            ' are reached too, including the picture just added, which matches no case.
            ModingAllCBInControl(cntrl)
        Next
    End Sub

    Sub ModingAllCBInControl(ByVal controll As Control)
        For Each cntrl As Control In controll.Controls
            If TypeOf cntrl Is CheckBox Then
                ModingCB(cntrl)
            End If
            If TypeOf cntrl Is RadioButton Then
                ModingRB(cntrl)
            End If
            If TypeOf cntrl Is Button Then
                If Not TypeOf cntrl.Tag Is Elements Then
                    If cntrl.Tag = "ProgramBtn" Then
                        ModingButtons(cntrl)
                    End If
                End If
            End If
            ModingAllCBInControl(cntrl)
        Next
    End Sub

#Region "ModingForCheckBoxes"
    ''' <summary>
    ''' The 42x29 picture at (-12, -2) hangs past the left and top edges to cover the box glyph.
    ''' Because it covers the glyph and takes the mouse there, it gets its own click, enter and
    ''' leave handlers.
    ''' </summary>
    Sub ModingCB(ByVal cb As CheckBox)
        Dim picbox As New PictureBox
        With picbox
            .BackgroundImageLayout = ImageLayout.Stretch
            .Size = New Size(42, 29)
            .Location = New Point(-12, -2)
        End With
        With cb
            .BackColor = Color.Transparent
            picbox.BackgroundImage = GetImgForCB(cb, "e")
            ' A control tagged with Elements keeps its own text color; all others get the default
            ' warm grey.
            If Not TypeOf (.Tag) Is Elements Then
                .ForeColor = Color.FromArgb(255, 215, 195, 170)
            End If
            .Controls.Add(picbox)
            picbox.Tag = cb
            AddHandler .CheckedChanged, AddressOf CheckBox_CheckedChanged
            AddHandler .MouseEnter, AddressOf CheckBox_MouseEnter
            AddHandler .MouseLeave, AddressOf CheckBox_MouseLeave
            AddHandler picbox.MouseClick, AddressOf PicOnCHB_MouseClick
            AddHandler picbox.MouseEnter, AddressOf PicOnCHB_MouseEnter
            AddHandler picbox.MouseLeave, AddressOf PicOnCHB_MouseLeave
        End With
    End Sub

    ''' <summary>
    ''' "e", "h" and "t" pick the unchecked, hovered and checked image, read late-bound from an
    ''' Elements tag as img_e, img_h or img_t. Any other prefix returns Nothing.
    ''' </summary>
    Private Function GetImgForCB(ByVal cb As CheckBox, ByVal prefix As String) As Image
        Select Case prefix
            Case "e"
                If TypeOf cb.Tag Is Elements Then
                    Return cb.Tag.img_e
                Else
                    Return My.Resources.ui_checker_e
                End If
            Case "h"
                If TypeOf cb.Tag Is Elements Then
                    Return cb.Tag.img_h
                Else
                    Return My.Resources.ui_checker_h
                End If
            Case "t"
                If TypeOf cb.Tag Is Elements Then
                    Return cb.Tag.img_t
                Else
                    Return My.Resources.ui_checker_t
                End If
        End Select
    End Function

    Private Sub CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' IIf evaluates both GetImgForCB calls before choosing one. The picture must still be the
        ' first child.
        sender.Controls(0).BackgroundImage = IIf(sender.Checked, GetImgForCB(sender, "t"), GetImgForCB(sender, "e"))
    End Sub

    Private Sub CheckBox_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        ' Hover images appear only while unchecked, so a checked box keeps its checked image on
        ' enter and leave.
        If Not sender.Checked Then
            sender.Controls(0).BackgroundImage = GetImgForCB(sender, "h")
        End If
    End Sub

    Private Sub CheckBox_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        If Not sender.Checked Then
            sender.Controls(0).BackgroundImage = GetImgForCB(sender, "e")
        End If
    End Sub

    Private Sub PicOnCHB_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Toggling the owner raises its CheckedChanged, and that handler swaps this picture's
        ' image.
        sender.Tag.Checked = Not sender.Tag.Checked
    End Sub

    Private Sub PicOnCHB_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        ' Moving from the check box onto the picture fires the check box's MouseLeave first, which
        ' sets "e"; this then restores the hover image.
        If Not sender.Tag.Checked Then
            sender.BackgroundImage = GetImgForCB(sender.Tag, "h")
        End If
    End Sub

    Private Sub PicOnCHB_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        If Not sender.Tag.Checked Then
            sender.BackgroundImage = GetImgForCB(sender.Tag, "e")
        End If
    End Sub
#End Region

#Region "ModingForButtons"
    ''' <summary>
    ''' Only hooks handlers; the button's starting background image has to be set elsewhere.
    ''' </summary>
    Sub ModingButtons(ByVal cb As Button)
        AddHandler cb.MouseEnter, AddressOf button_MouseEnter
        AddHandler cb.MouseLeave, AddressOf button_MouseLeave
        AddHandler cb.EnabledChanged, AddressOf button_EnabledChanged
    End Sub

    Private Sub button_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        sender.BackgroundImage = My.Resources.img_btn_ordynary_1
    End Sub

    Private Sub button_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        sender.BackgroundImage = My.Resources.img_btn_ordynary_0
    End Sub

    Private Sub button_EnabledChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' A disabled button shows a third image. Re-enabling shows the normal image even if the
        ' cursor is over the button.
        sender.BackgroundImage = IIf(sender.Enabled, My.Resources.img_btn_ordynary_0, My.Resources.img_btn_ordinary_2)
    End Sub
#End Region


#Region "ModingForRadioButtons"
    ''' <summary>
    ''' Same scheme as ModingCB, with a 32x23 picture at (-9, 4). MinimumSize keeps the button at
    ''' least as tall as the picture.
    ''' </summary>
    Sub ModingRB(ByVal rb As RadioButton)
        With rb
            .MinimumSize = New Size(0, 23)
        End With
        Dim picbox As New PictureBox
        With picbox
            .Size = New Size(32, 23)
            .Location = New Point(-9, 4)
            .BackgroundImageLayout = ImageLayout.Stretch
        End With
        With rb
            .BackColor = Color.Transparent
            picbox.BackgroundImage = GetImgForRB(rb, "e")
            If Not TypeOf (.Tag) Is Elements Then
                .ForeColor = Color.FromArgb(255, 215, 195, 170)
            End If
            .Controls.Add(picbox)
            picbox.Tag = rb


            AddHandler .CheckedChanged, AddressOf RadioButton_CheckedChanged
            AddHandler .MouseEnter, AddressOf RadioButton_MouseEnter
            AddHandler .MouseLeave, AddressOf RadioButton_MouseLeave
            AddHandler picbox.MouseClick, AddressOf PicOnRB_MouseClick
            AddHandler picbox.MouseEnter, AddressOf PicOnRB_MouseEnter
            AddHandler picbox.MouseLeave, AddressOf PicOnRB_MouseLeave

        End With
    End Sub
    ''' <summary>
    ''' Takes a Control so handlers can pass the late-bound sender or the picture's Tag; prefixes
    ''' work as in GetImgForCB.
    ''' </summary>
    Private Function GetImgForRB(ByVal rb As Control, ByVal prefix As String) As Image
        Select Case prefix
            Case "e"
                If TypeOf rb.Tag Is Elements Then
                    Return rb.Tag.img_e
                Else
                    Return My.Resources.ui_radio_e
                End If
            Case "h"
                If TypeOf rb.Tag Is Elements Then
                    Return rb.Tag.img_h
                Else
                    Return My.Resources.ui_radio_h
                End If
            Case "t"
                If TypeOf rb.Tag Is Elements Then
                    Return rb.Tag.img_t
                Else
                    Return My.Resources.ui_radio_t
                End If
        End Select
    End Function
    ''' <summary>
    ''' Checking one button in a group clears the others, and each of them raises this too, so their
    ''' pictures go back to "e".
    ''' </summary>
    Private Sub RadioButton_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        sender.Controls(0).BackgroundImage = IIf(sender.Checked, GetImgForRB(sender, "t"), GetImgForRB(sender, "e"))
    End Sub
    Private Sub RadioButton_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        If Not sender.Checked Then
            sender.Controls(0).BackgroundImage = GetImgForRB(sender, "h")
        End If
    End Sub
    Private Sub RadioButton_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        If Not sender.Checked Then
            sender.Controls(0).BackgroundImage = GetImgForRB(sender, "e")
        End If
    End Sub
    Private Sub PicOnRB_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Like a click on the button itself: it checks the button and never clears it.
        sender.Tag.Checked = True
    End Sub

    Private Sub PicOnRB_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        If Not sender.Tag.Checked Then
            sender.BackgroundImage = GetImgForRB(sender.Tag, "h")
        End If
    End Sub
    Private Sub PicOnRB_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        If Not sender.Tag.Checked Then
            sender.BackgroundImage = GetImgForRB(sender.Tag, "e")
        End If
    End Sub
#End Region
#End Region

#Region "ReadFromINI"
    ''' <summary>
    ''' A missing key or file returns an empty string, because the default is "" and the call then
    ''' returns 0. The 1024-space buffer includes room for the terminating null, so at most 1023
    ''' characters come back. Left$ cuts the unused padding at the returned count. The result is
    ''' typed Object since no return type is declared.
    ''' </summary>
    Function ReadINI(ByVal sSection As String, ByVal sKey As String, ByVal sIniFileName As String)

        Dim sTemp As String = Space(1024)
        Dim nLength As Integer = Len(sTemp)
        Dim nReturn As Integer

        nReturn = GetPrivateProfileString(sSection, sKey, "", sTemp, nLength, sIniFileName)
        Return Left$(sTemp, nReturn)
    End Function
#End Region

    ''' <summary>
    ''' Any id other than 1, 2 or 3 returns Nothing.
    ''' </summary>
    Function GameidToStr(ByVal id As Integer) As String
        Select Case id
            Case 1
                Return "SHOC"
            Case 2
                Return "CS"
            Case 3
                Return "COP"
            Case Else
                Return Nothing
        End Select
    End Function

    Function RaznP(ByVal a1 As Integer, ByVal a2 As Integer) As Integer ' Функция на вычисление расстояния между двух точек
        ' e.g. RaznP(3, 8) and RaznP(8, 3) both give 5.
        Return CInt(IIf(a1 - a2 < 0, -(a1 - a2), a1 - a2))
    End Function

    ''' <summary>
    ''' Any xy other than "x" gives the y coordinate. E.g. parent width 300 and control width 101
    ''' give 150 - 50.5 = 99.5, and CInt rounds to even, so 100. The control must have a parent.
    ''' </summary>
    Function GetPCtrPointOf(ByVal cntrl As Control, ByVal xy As String) As Integer
        Return CInt(IIf(xy = "x", cntrl.Parent.Width / 2 - cntrl.Width / 2, cntrl.Parent.Height / 2 - cntrl.Height / 2))
    End Function

    ''' <summary>
    ''' Level-1 nodes use their parent's text, and every other level uses the grandparent's, so a
    ''' level-2 node skips its direct parent: "textures" &gt; "wall" &gt; "brick" gives
    ''' "textures\brick". A root node has no parent and cannot be passed.
    ''' </summary>
    Function GetDirTextureNode(ByVal node As TreeNode) As String
        Dim s As String
        If node.Level = 1 Then
            s = node.Parent.Text
        Else
            s = node.Parent.Parent.Text
        End If
        Return s & "\" & node.Text
    End Function

    ''' <summary>
    ''' Copies whatever is on screen over the control, not the control's own drawing, so overlapping
    ''' windows are captured too. The control must be visible and have a parent, and the caller owns
    ''' the returned bitmap.
    ''' </summary>
    Function GetScreenControl(ByVal obj As Control) As Image
        Dim w As Integer = obj.Width
        Dim h As Integer = obj.Height

        Dim bmp As New Bitmap(w, h)
        Dim g As Graphics = Graphics.FromImage(bmp)

        g.Clear(Color.FromArgb(13, 11, 12))
        ' Location is relative to the parent, so the parent's PointToScreen gives the control's
        ' screen position.
        g.CopyFromScreen(obj.Parent.PointToScreen(obj.Location), New Point(0, 0), New Size(w, h))
        g.Dispose()

        Return bmp
    End Function

    ''' <summary>
    ''' One-time hint: the text is read from help/&lt;id&gt; in settings.xml, then replaced with
    ''' "False" and saved, so later calls exit early. id must name an existing child of help.
    ''' Nothing happens while no project is loaded.
    ''' </summary>
    Sub MsgHelp(ByVal id As String)
        If Not FormMain.ProjectLoaded Then
            Exit Sub
        End If
        Dim docXML As XDocument = XDocument.Load(MePath("data\settings.xml"))
        Dim aHelp As XElement = docXML.Root.Element("help").Element(id)
        If aHelp.Value = "False" Then
            Exit Sub
        End If
        MsgBox(aHelp.Value, MsgBoxStyle.Information, "Подсказка")
        aHelp.SetValue("False")
        docXML.Save(MePath("data\settings.xml"))
    End Sub

    Sub PlaySoundStream(ByVal sound As String)
        Dim player As New SoundPlayer
        ' sound is a resource name, and the stream is read from the compiled resources.
        player.Stream = My.Resources.ResourceManager.GetStream(sound)
        ' Play is asynchronous, so the sub returns while the sound is still playing.
        player.Play()
    End Sub
End Module
