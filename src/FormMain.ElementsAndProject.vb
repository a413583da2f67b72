' Creates, removes, loads and closes the designer's UI elements, and keeps the element browser
' tree and property grid in step with the controls under MainFormPrj. AddElement is the single
' factory: it bumps a per-kind counter to name each new wrapper, links the control back to the
' wrapper through Tag, attaches a context menu, shows the wrapper in the property grid and
' rebuilds the browser tree. LoadProject reads a .suic XML file and replays each saved element
' through AddElement and ReadWriteProperty. CloseProject may save first, then disposes every
' control and resets the counters so names start again at 1. Hotkeys registered by RegHotKeys
' arrive in WndProc and drive save, new, open, close and build.
Imports System.Xml.Linq
Imports System.Collections
Imports System.IO
Imports System.IO.File
Imports System.Math
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports WindowsApplication1.Global_defines
Imports WindowsApplication1.Functions
Imports WindowsApplication1.Elements
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    Function AddElement(ByVal elName As String, ByVal owner As Object, ByVal pos As Point, Optional ByVal IsMain As Boolean = False, Optional ByVal TabControl As Object = Nothing)
        ' Only dirties a loaded project; LoadProject clears ProjectLoaded before replaying
        ' elements, so rebuilding a saved project does not mark it unsaved.
        If ProjectLoaded = True Then ProjectSaved = False
        Dim CurContextMenu As ContextMenuStrip
        ' Default menu for every kind; TabControl, TabButton and RadioGroup replace it below.
        CurContextMenu = ContextMenuStripAllEls
        Dim NewUIElement
        Select Case elName
            Case "Button"
                CountButtons = CountButtons + 1
                NewUIElement = New SButton("button" & CountButtons, owner, pos, False)
                ' Tag points from the control back to its wrapper, so code holding only the
                ' control can reach the wrapper, as the property grid line and AddBrowserNode's
                ' STabButton test do.
                NewUIElement.ClassObj.Tag = NewUIElement
            Case "Static"
                CountForms = CountForms + 1
                ' Static shares the CountForms counter and is the only kind that receives IsMain
                ' and TabControl.
                NewUIElement = New SStatic("Static" & CountForms, owner, pos, IsMain, TabControl)
                NewUIElement.ClassObj.Tag = NewUIElement
            Case "List"
                CountLists = CountLists + 1
                NewUIElement = New SList("List" & CountLists, owner, pos)
                NewUIElement.ClassObj.Tag = NewUIElement
            Case "EditBox"
                CountEdits = CountEdits + 1
                NewUIElement = New SEditBox("edit" & CountEdits, owner, pos)
                NewUIElement.ClassObj.Tag = NewUIElement
            Case "CheckBox"
                CountCheckBox = CountCheckBox + 1
                NewUIElement = New SCheckBox("checkbox" & CountCheckBox, owner, pos)
                NewUIElement.ClassObj.Tag = NewUIElement
            Case "Frame"
                CountFrames = CountFrames + 1
                NewUIElement = New SFrame("frame" & CountFrames, owner, pos)
                NewUIElement.ClassObj.Tag = NewUIElement
            Case "SpinNum"
                CountSpinNums = CountSpinNums + 1
                NewUIElement = New SSpinNum("spinnum" & CountSpinNums, owner, pos)
                NewUIElement.ClassObj.Tag = NewUIElement
            Case "ProgressBar"
                CountProgressBars = CountProgressBars + 1
                NewUIElement = New SProgressBar("progressbar" & CountProgressBars, owner, pos)
                NewUIElement.ClassObj.Tag = NewUIElement
                MsgHelp("AboutProgress")
            Case "TrackBar"
                CountTrackBars = CountTrackBars + 1
                NewUIElement = New STrackBar("trackbar" & CountTrackBars, owner, pos)
                NewUIElement.ClassObj.Tag = NewUIElement
            Case "TabControl"
                CountTabs = CountTabs + 1
                NewUIElement = New STabControl("tabcontrol" & CountTabs, owner, pos)
                NewUIElement.ClassObj.Tag = NewUIElement
                CurContextMenu = ContextMenuStripTabC
                MsgHelp("AboutTab")
            Case "TabButton"
                CountTabButtons = CountTabButtons + 1
                ' Named after the owner and a counter shared by all owners, e.g. owner
                ' "tabcontrol1" with CountTabButtons going 1→2 gives "tabcontrol1_TabBtn2"; owner
                ' must expose a name member.
                NewUIElement = New STabButton(owner.name & "_TabBtn" & CountTabButtons, owner, pos)
                NewUIElement.ClassObj.Tag = NewUIElement
                CurContextMenu = ContextMenuStripTabBtn
            Case "RadioGroup"
                CountRadioGroups = CountRadioGroups + 1
                NewUIElement = New SRadioGroup("radiogroup" & CountRadioGroups, owner, pos)
                NewUIElement.ClassObj.Tag = NewUIElement
                CurContextMenu = ContextMenuRadControl
            Case "RadioButton"
                CountRadioButtons = CountRadioButtons + 1
                NewUIElement = New SRadioButton(owner.name & "_RadBtn" & CountRadioButtons, owner, pos)
                NewUIElement.ClassObj.Tag = NewUIElement
            Case "ComboBox"
                CountCombo = CountCombo + 1
                NewUIElement = New SComboBox("combobox" & CountCombo, owner, pos)
                NewUIElement.ClassObj.Tag = NewUIElement
            Case "FrameLine"
                CountFrameLines = CountFrameLines + 1
                NewUIElement = New SFrameLine("frameline" & CountFrameLines, owner, pos)
                NewUIElement.ClassObj.Tag = NewUIElement
        End Select

        ' Assigned after the Select so a per-kind menu chosen above takes effect.
        NewUIElement.ClassObj.ContextMenuStrip = CurContextMenu
        ' The grid edits the wrapper reached through Tag, not the bare control.
        PropertyGrid1.SelectedObject = NewUIElement.ClassObj.Tag
        UpdateBrowserElements()
        Return NewUIElement
    End Function

    Private Sub DeleteElement()
        ' MouseRightClickedElement must be set and have a parent.
        MouseRightClickedElement.Parent.Controls.Remove(MouseRightClickedElement)
        MouseRightClickedElement.Dispose()
        PropertyGrid1.SelectedObject = Nothing
        UpdateBrowserElements()
    End Sub

    Private Sub LoadProject()
        With New OpenFileDialog
            .Filter = "Проект StalkerUICreator|*.suic"
            .InitialDirectory = MePath("projects")
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Cleared so AddElement, called for every rebuilt element, leaves ProjectSaved
                ' alone.
                ProjectLoaded = False
                Dim saveFile As XDocument = XDocument.Load(.FileName)
                ProjectType = saveFile.Element("project").Attribute("type").Value
                ' The file keeps a path that MePath resolves against the program's folder.
                PathConfigure = MePath(saveFile.Element("project").Attribute("pathconfigure").Value)

                ' Runs after ProjectType and PathConfigure are taken from the file and before any
                ' element is rebuilt.
                LoadSettings()

                ' Each child element of <project> is one saved control; they are rebuilt in file
                ' order.
                Dim controls = From elements In saveFile.Element("project").Elements

                For Each control In controls
                    ' SearchParentControl leaves its result in SearchedParent, which becomes the
                    ' owner of the new element.
                    SearchParentControl(CStr(control.Element("parent")))
                    ' Mid drops the first character of the tag name, so a tag of one character
                    ' followed by "Button" creates a Button; every element is created with IsMain
                    ' True.
                    Dim NewControlObj = AddElement(Mid(control.Name.LocalName, 2), _
                                                           SearchedParent, _
                                                           New Point(0, 0), True)
                    ' PropertyList, keyed by the full tag name, gives pipe-separated property
                    ' names; each non-empty child value is applied through ReadWriteProperty, so
                    ' empty values leave the element's defaults.
                    For Each el As String In PropertyList(control.Name.LocalName).Split("|")
                        If control.Element(el).Value <> "" Then
                            ReadWriteProperty(2, el, NewControlObj, control.Element(el).Value)
                        End If

                    Next

                Next
                ' The path, name and saved/loaded flags are set only after every element has been
                ' rebuilt.
                NowProjectPath = .FileName
                NowProjectName = Path.GetFileNameWithoutExtension(.FileName)
                ProjectSaved = True
                ProjectLoaded = True
                EnableControls(True)
                Me.Text = "Stalker UI Creator - " & NowProjectName
                PlaySoundStream("menu")
            End If
        End With
    End Sub

    Private Function CloseProject() As Boolean
        If ProjectLoaded = False Then Return True 'если проект не загружен, то не задаем лишних вопросов закрываем
        ' Asks only when the project is dirty and has a name; Yes saves to the existing file or
        ' opens the dialog, No discards, and Cancel returns False so WndProc does not go on to new
        ' or open.
        If ProjectSaved <> True And NowProjectName <> "" Then
            Dim msg As MsgBoxResult = MsgBox("Сохранить изменения?", MsgBoxStyle.YesNoCancel, "Проект не сохранен")
            If msg = MsgBoxResult.Yes Then
                If File.Exists(NowProjectPath) Then
                    SaveAs(NowProjectPath)
                Else
                    SaveAsDialog(False)
                End If
            ElseIf msg = MsgBoxResult.Cancel Then
                Return False
            End If
        End If

        ' Texture trees are emptied so the next project fills them again.
        FormSelectTexture.TreeView1.Nodes.Clear()
        FormSelectTexture.TreeView2.Nodes.Clear()
        FormSelectTexture.TreeView3.Nodes.Clear()
        NowProjectPath = ""
        NowProjectName = ""
        ProjectLoaded = False
        ' Controls are copied to an array before Clear so disposing them does not alter the
        ' collection being looped over.
        Dim closedControls() As Control = MainFormPrj.Controls.Cast(Of Control)().ToArray()
        MainFormPrj.Controls.Clear()
        For Each c As Control In closedControls
            c.Dispose()
        Next
        PropertyGrid1.SelectedObject = Nothing
        BrowserElements.Nodes.Clear()
        EnableControls(False)
        Me.Text = "Stalker UI Creator"
        ' Counters restart so the next project's first button is "button1" again.
        ResetCountVars()
        Return True
    End Function

    Private Sub ResetCountVars()
        CountButtons = 0
        CountForms = 0
        CountLists = 0
        CountEdits = 0
        CountCheckBox = 0
        CountTabs = 0
        CountFrames = 0
        CountSpinNums = 0
        CountProgressBars = 0
        CountTrackBars = 0
        CountRadioGroups = 0
        CountRadioButtons = 0
        CountTabButtons = 0
        CountCombo = 0
        CountFrameLines = 0
    End Sub

    Public Sub UpdateBrowserElements()
        ' Full rebuild on each call: a depth-first walk where each control's node is added before
        ' its descendants, all as flat top-level nodes.
        BrowserElements.Nodes.Clear()
        Dim QueryControlS
        For Each QueryControlS In MainFormPrj.Controls
            AddBrowserNode(QueryControlS)
            AddBrowserChildren(QueryControlS)
        Next
    End Sub

    Private Sub AddBrowserChildren(cntrl As Control) 'траверс detail элементов
        Dim QueryControlD As Control 'detail элементы

        For Each QueryControlD In cntrl.Controls
            AddBrowserNode(QueryControlD)

            AddBrowserChildren(QueryControlD)
        Next
    End Sub

    'наполнение API наименованием элемента
    Private Sub AddBrowserNode(ByVal cntrl As Control)
        ' Tab button wrappers are never listed; CheckBox children, unnamed controls, RadioButton
        ' controls and names whose part before the first "_" is "ispage" are skipped too, e.g.
        ' "ispage_1" and "ispage" alike.
        If Not TypeOf cntrl.Tag Is STabButton Then
            If TypeOf cntrl.Parent Is CheckBox Then Exit Sub
            If cntrl.Name = "" Then Exit Sub
            If TypeOf cntrl Is RadioButton Then Exit Sub
            If cntrl.Name.Split("_")(0) = "ispage" Then Exit Sub

            BrowserElements.Nodes.Add(cntrl.Name)
        End If
    End Sub

    ''' <summary>
    ''' Same depth-first walk as the browser; every visible control with that name is drawn, not
    ''' just the first.
    ''' </summary>
    Public Sub SelectElementByName(ByVal name As String)
        Dim QueryControl
        For Each QueryControl In MainFormPrj.Controls
            SelectIfNamed(QueryControl, name) 'сам элемент
            SelectChildrenByName(QueryControl, name) 'detail элементы
        Next
    End Sub

    Private Sub SelectChildrenByName(cntrl As Control, name As String)
        Dim QueryControlD As Control 'detail элементы

        For Each QueryControlD In cntrl.Controls
            SelectIfNamed(QueryControlD, name)
            SelectChildrenByName(QueryControlD, name)
        Next
    End Sub

    Private Sub SelectIfNamed(ByVal cntrl As Control, ByVal name As String)
        If cntrl.Name = name Then
            ' Hidden matches are not drawn.
            If cntrl.Visible = True Then DrawSelectionElement(cntrl)
        End If

    End Sub

    ''' <summary>
    ''' Toggles the menu items that need an open project: save, save as, close and build.
    ''' </summary>
    Private Sub EnableControls(ByVal b As Boolean)
        СохранитьПроектTSMenuItem.Enabled = b
        СохранитьПроэктКакTSMenuItem.Enabled = b
        ЗакрытьПроектToolStripMenuItem.Enabled = b
        ПостроитьTSMenuItem.Enabled = b
    End Sub

    Private Sub DrawCaptionStringOfForm(ByVal Graphic As Graphics, ByVal s As String)
        'в нижний прямоугольник выводим название формы
        Using CaptionFont As New Font(ButtonCloseW.Font, FontStyle.Bold)
            ' Text starts at x = LeftForm.Width and y = UpForm.Height / 9 rounded up, e.g. a
            ' height of 40 gives 4.44, so y is 5.
            Graphic.DrawString(s, CaptionFont, Brushes.Yellow, LeftForm.Width, Ceiling(UpForm.Height / 9))
        End Using
    End Sub

    'горячие клавиши
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Base handling runs first, so normal message processing always happens before the hotkey
        ' check.
        MyBase.WndProc(m)

        If m.Msg = WM_HOTKEY Then
            ' WParam holds the id that was passed to RegisterHotKey.
            Dim hotKeyId As Integer = m.WParam.ToInt32
            ' Save (300), close (303) and build (304) act only with a project loaded; new (301)
            ' and open (302) always act.
            If ProjectLoaded = True Then
                If hotKeyId = 300 Then
                    SaveAsDialog(False)
                ElseIf hotKeyId = 303 Then
                    CloseProject()
                ElseIf hotKeyId = 304 Then
                    BuildProj()
                End If
            End If

            If hotKeyId = 301 Then
                ' New is ignored while its form is already shown; new and open both go ahead only
                ' if CloseProject did not return False.
                If FormNewProj.Visible = True Then Exit Sub
                If CloseProject() = True Then FormNewProj.ShowDialog()
            ElseIf hotKeyId = 302 Then
                If CloseProject() = True Then LoadProject()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Covers ids 300 to 307, a wider range than RegHotKeys registers.
    ''' </summary>
    Private Sub UnRegHotKeys()
        UnregisterHotKey(Me.Handle, 300) 'save
        UnregisterHotKey(Me.Handle, 301) 'new
        UnregisterHotKey(Me.Handle, 302) 'open
        UnregisterHotKey(Me.Handle, 303) ' close project
        UnregisterHotKey(Me.Handle, 304) ' build
        UnregisterHotKey(Me.Handle, 305)
        UnregisterHotKey(Me.Handle, 306)
        UnregisterHotKey(Me.Handle, 307)
    End Sub

    Private Sub RegHotKeys()
        ' Each key is Ctrl plus a letter; Asc of the uppercase letter equals its Windows
        ' virtual-key code.
        RegisterHotKey(Me.Handle, 300, WindowsApplication1.Global_defines.WinForm.KEYMODIFIER.MOD_CONTROL, Asc("S")) 'save
        RegisterHotKey(Me.Handle, 301, WindowsApplication1.Global_defines.WinForm.KEYMODIFIER.MOD_CONTROL, Asc("N")) 'new
        RegisterHotKey(Me.Handle, 302, WindowsApplication1.Global_defines.WinForm.KEYMODIFIER.MOD_CONTROL, Asc("O")) 'open
        RegisterHotKey(Me.Handle, 303, WindowsApplication1.Global_defines.WinForm.KEYMODIFIER.MOD_CONTROL, Asc("W")) ' close project
        RegisterHotKey(Me.Handle, 304, WindowsApplication1.Global_defines.WinForm.KEYMODIFIER.MOD_CONTROL, Asc("B")) ' build project
    End Sub

End Class
