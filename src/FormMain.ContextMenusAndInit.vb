' Handles the editor window's right-click menu actions on design elements, the window's minimize
' and close buttons, and start-up. Menu handlers act on MouseRightClickedElement, reading each
' child control's Tag to find tab buttons, radio buttons and the tab page objects they own.
' Deletion handlers detach those owned objects first and then call DeleteElement. Init lays out
' the screen-sized editor panels. CreateNewProject sets ProjectType before LoadSettings, which
' reads the settings section chosen by that type, and then adds the root Static element and
' enables the controls.
Imports System.Xml
Imports System.Xml.Linq
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Windows
Imports System.Security
Imports System.Threading.Timer

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        ' The menu item's own check state is the toggle, so each click flips it and the rest of
        ' the handler follows the new state.
        sender.Checked = Not (sender.Checked) 'if check
        Dim newcolor As Color
        If sender.Checked Then newcolor = Color.Transparent Else newcolor = Color.LightGray
        ' Checked gives Transparent here and on every tab page, while unchecked gives White here
        ' and LightGray on the tab pages.
        MouseRightClickedElement.BackColor = IIf(newcolor = Color.LightGray, Color.White, Color.Transparent) 'change text bcolor
        Dim ctl As Control
        ' Only children whose Tag ClassName is STabButton have a tabform whose ClassObj gets
        ' recolored; other children are skipped.
        For Each ctl In MouseRightClickedElement.Controls
            If ctl.Tag.ClassName = "STabButton" Then
                ctl.Tag.tabform.ClassObj.BackColor = newcolor
            End If
        Next
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Dim ctl As Control
        ' Each tab page is taken out of its parent before DeleteElement, so the pages do not stay
        ' behind once the element is gone.
        For Each ctl In MouseRightClickedElement.Controls
            If ctl.Tag.ClassName = "STabButton" Then
                ctl.Tag.tabform.ClassObj.Parent.Controls.Remove(ctl.Tag.tabform.ClassObj)
            End If
        Next
        DeleteElement()
    End Sub

    Private Sub ToolStripMenuItem_DeleteTabPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_DeleteTabPage.Click
        Dim element As Control
        ' Walks the controls of the tab control the clicked element belongs to and removes and
        ' disposes only the tab button marked active.
        For Each element In MouseRightClickedElement.Tag.TabControlObj.Controls
            If element.Tag.ClassName = "STabButton" AndAlso element.Tag.active Then
                element.Parent.Controls.Remove(element)
                element.Dispose()
            End If
        Next
        DeleteElement()
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        ' Detaches the clicked tab button's own page before DeleteElement removes the button.
        MouseRightClickedElement.Tag.tabform.ClassObj.Parent.Controls.Remove(MouseRightClickedElement.Tag.tabform.ClassObj)
        DeleteElement()
    End Sub

    Private Sub ToolStripMenuAddRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuAddRadio.Click
        ' Starts at (0, 0), and Y grows by the height of each existing radio button, so the new
        ' one is stacked below them; three radios 20 pixels high give Y = 60.
        Dim nextradioloc As Point
        Dim ctl As Control
        For Each ctl In MouseRightClickedElement.Controls
            If ctl.Tag.ClassName = "SRadioButton" Then
                nextradioloc.Y += ctl.Height
            End If
        Next
        AddElement("RadioButton", MouseRightClickedElement, nextradioloc, False, Nothing)
    End Sub

    Private Sub ToolStripMenuRadMakeTransp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuRadMakeTransp.Click
        sender.Checked = Not (sender.Checked) 'if check
        ' Checked gives Transparent, unchecked gives Gray.
        MouseRightClickedElement.BackColor = IIf(sender.Checked, Color.Transparent, Color.Gray)
    End Sub

    Private Sub ToolStripMenuToBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuToBack.Click
        MouseRightClickedElement.SendToBack()
    End Sub

    Private Sub ToolStripMenuToFront_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuToFront.Click
        MouseRightClickedElement.BringToFront()
    End Sub

    Private Sub ButtonMinimizeW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMinimizeW.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub ButtonCloseW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCloseW.Click
        Me.Close()
    End Sub

    Private Sub Init()
        ' The project form is shown before it is sized and placed below.
        MainFormPrj.Show()
        RegHotKeys()
        Me.Text = "Stalker UI Creator"

        ' ------- Меняем размеры у компонентов в зав. от размера формы -------
        With Me
            .Size = My.Computer.Screen.WorkingArea.Size
            .Location = New Point(0, 0)

            UpForm.Width = Me.Width
            ' With a working area 1040 pixels high the top bar is 26 pixels, and the three window
            ' buttons below are squares of that size.
            UpForm.Height = Me.Height / 40

            LeftForm.Height = Me.Height - UpForm.Height

            RightForm.Height = LeftForm.Height
            RightForm.Location = New Point(Me.Width - RightForm.Width, UpForm.Height)
            ' Copies RightForm.Top, set just above, so both side panels start under the top bar.
            LeftForm.Top = RightForm.Top

            DownForm.Location = New Point(LeftForm.Width, Me.Height - DownForm.Height)
            DownForm.Width = Me.Width

            ButtonCloseW.Size = New Size(UpForm.Height, UpForm.Height)
            ButtonNormalW.Size = ButtonCloseW.Size
            ButtonMinimizeW.Size = ButtonCloseW.Size
            ' Close sits 2 pixels from the right edge and is centered vertically in the top bar;
            ' normal and minimize each move one button width plus 2 pixels further left.
            ButtonCloseW.Location = New Point(Me.Width - ButtonCloseW.Width - 2, UpForm.Height / 2 - ButtonCloseW.Height / 2)
            ButtonNormalW.Location = ButtonCloseW.Location
            ButtonNormalW.Left -= 2 + ButtonCloseW.Width
            ButtonMinimizeW.Location = ButtonNormalW.Location
            ButtonMinimizeW.Left -= 2 + ButtonNormalW.Width

            MenuStrip1.Location = New Point(LeftForm.Width, UpForm.Height)
            PropertyGrid1.Size = New Size(Me.Width / 7, Me.Height / 2.65)
            PropertyGrid1.Location = New Point(LeftForm.Width, MenuStrip1.Top + MenuStrip1.Height)
            ElementsPanel.Location = New Point(LeftForm.Width, PropertyGrid1.Height + PropertyGrid1.Top)

            MainFormPrj.Location = New Point(PropertyGrid1.Left + PropertyGrid1.Width, PropertyGrid1.Top)
            ' Uses the Left and Top set on the line above, so the project form fills the space
            ' from the property grid to RightForm and down to DownForm.
            MainFormPrj.Size = New Size(RightForm.Left - MainFormPrj.Left, DownForm.Top - MainFormPrj.Top)
            ElementsPanel.Size = New Size(PropertyGrid1.Width, Me.Height / 4.15)

            ' Centers the progress panel over the project form, so it must come after that form's
            ' size is set.
            PanelProgress.Location = New Point(MainFormPrj.Left + MainFormPrj.Width / 2 - PanelProgress.Width / 2, MainFormPrj.Top + MainFormPrj.Height / 2 - PanelProgress.Height / 2)

            LabelBrowser.Location = New Point(LeftForm.Width, ElementsPanel.Height + ElementsPanel.Top)
            LabelBrowser.Width = PropertyGrid1.Width
            BrowserElements.Location = New Point(LeftForm.Width, LabelBrowser.Height + LabelBrowser.Top)
            ' The element browser takes whatever height is left between the label and the bottom
            ' panel.
            BrowserElements.Size = New Size(PropertyGrid1.Width, .Height - (LabelBrowser.Top + LabelBrowser.Height + DownForm.Height))

            ' Controls stay disabled until CreateNewProject enables them.
            EnableControls(False)
            FormSelectAnim.Run()

            'скрытие всех combobox на всех формах

            Functions.ModingAllCBOnForm(Me)
            Functions.ModingAllCBOnForm(FormSelectSound)
            Functions.ModingAllCBOnForm(FormSelectTexture)
            Functions.ModingAllCBOnForm(FormColorEdit)
            Functions.ModingAllCBOnForm(FormSelectAnim)
            Functions.ModingAllCBOnForm(FormNewProj)
            Functions.ModingAllCBOnForm(FormSelectCallbacks)
            Functions.ModingAllCBOnForm(FormSettings)
            Functions.ModingAllCBOnForm(AboutBox1)
        End With
    End Sub

    Private Sub LoadSettings()
        Dim XD As XDocument
        ' MePath builds the path to the settings file, and its property_list children are copied
        ' into PropertyList by local name, so a repeated name keeps the last value.
        XD = XDocument.Load(MePath("data\settings.xml"))
        Dim ListOfProperty = XD.Element("settings").Element("property_list").Elements
        For Each prop As XElement In ListOfProperty
            PropertyList.Item(prop.Name.LocalName) = prop.Value
        Next
        FormSelectAnim.AnimList.Nodes.Clear() 'load anims
        ' Anims, Callbacks and Elements are pipe-separated strings read from the section named by
        ' ProjectType, so ProjectType must be set before this runs.
        For Each anim As String In XD.Root.Element(ProjectType).Element("Anims").Value.Split("|")
            FormSelectAnim.AnimList.Nodes.Add(anim)
        Next
        FormSelectCallbacks.CheckedListBox1.Items.Clear() 'load callbacks
        For Each call1 As String In XD.Root.Element(ProjectType).Element("Callbacks").Value.Split("|")
            FormSelectCallbacks.CheckedListBox1.Items.Add(call1, False)
        Next
        ElementsPanel.Nodes.Clear() 'load elements
        ' A fixed first entry is added before the element types listed in the settings.
        ElementsPanel.Nodes.Add("Указатель").ToolTipText = "Указатель"
        For Each el As String In XD.Root.Element(ProjectType).Element("Elements").Value.Split("|")
            ' Each element name must have a matching child under elements_descr, or reading its
            ' Value fails.
            ElementsPanel.Nodes.Add(el).ToolTipText = XD.Root.Element("elements_descr").Element(el).Value
        Next
    End Sub

    Public Sub CreateNewProject(ByVal pname As String, ByVal GameId As Integer) 'Process of new project create
        ' Must precede LoadSettings, which picks its settings section by ProjectType.
        ProjectType = GameidToStr(GameId)
        LoadSettings()
        ' Every new project starts with one Static element at the origin of the project form.
        AddElement("Static", MainFormPrj, New Point(0, 0), True, Nothing)
        NowProjectName = pname
        ' For the name menu this builds projects\menu\menu.suic through MePath.
        NowProjectPath = MePath("projects\" & pname & "\" & pname & ".suic")
        ProjectLoaded = True
        EnableControls(True)
        Me.Text = "Stalker UI Creator - " & NowProjectName
        MsgHelp("AddElements")
    End Sub

End Class
