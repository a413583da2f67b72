Imports System.Xml.Linq
Imports System.Text

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "Холст"
    Private Sub MainFormPrj_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MainFormPrj.MouseUp
        AddChosenElement(MainFormPrj, e.Location)
    End Sub

    ''' <summary>
    ''' Adds the element type chosen in ElementsPanel to owner at pos and returns the panel to
    ''' "Указатель". Returns False, adding nothing, while "Указатель" or nothing is chosen.
    ''' </summary>
    Public Function AddChosenElement(ByVal owner As Control, ByVal pos As Point) As Boolean
        If Not ProjectLoaded OrElse ElementsPanel.SelectedNode Is Nothing OrElse ElementsPanel.SelectedNode.Text = "Указатель" Then Return False
        AddElement(ElementsPanel.SelectedNode.Text, owner, pos)
        ElementsPanel.SelectedNode = ElementsPanel.Nodes(0)
        Return True
    End Function

    ''' <summary>
    ''' Makes element the selected one: a frame is drawn around it, the previous element loses its
    ''' frame, and the property grid shows it.
    ''' </summary>
    Public Sub DrawSelectionElement(ByVal element As Control)
        If OldDrawedEl IsNot Nothing Then
            RemoveHandler OldDrawedEl.Paint, AddressOf SelectedElement_Paint
            OldDrawedEl.Invalidate()
        End If
        OldDrawedEl = element
        AddHandler element.Paint, AddressOf SelectedElement_Paint
        element.Invalidate()
        PropertyGrid1.SelectedObject = element.Tag
    End Sub

    Private Sub SelectedElement_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        e.Graphics.DrawRectangle(Pens.Yellow, 0, 0, sender.Width - 1, sender.Height - 1)
    End Sub

    ''' <summary>
    ''' Shows the image of the button's texture_&lt;state&gt; from the configuration.
    ''' </summary>
    Public Sub SetButtonImg(ByVal element As Control, ByVal state As String)
        element.BackgroundImage = Image.FromFile(GdiPath(PathConfigure & "\" & CallByName(element.Tag, "texture_" & state, CallType.Get) & ".bmp"))
    End Sub
#End Region

#Region "Сохранение"
    ''' <summary>
    ''' Saves to the project file when it exists and always is False; otherwise asks where to save.
    ''' Returns False when the user cancels.
    ''' </summary>
    Private Function SaveAsDialog(ByVal always As Boolean) As Boolean
        If Not always AndAlso IO.File.Exists(NowProjectPath) Then
            SaveAs(NowProjectPath)
            Return True
        End If
        With New SaveFileDialog
            .Filter = "Проект StalkerUICreator|*.suic"
            .InitialDirectory = MePath("projects")
            .FileName = NowProjectName
            If .ShowDialog <> Windows.Forms.DialogResult.OK Then Return False
            SaveAs(.FileName)
        End With
        Return True
    End Function

    ''' <summary>
    ''' Writes the project file that LoadProject reads: the elements in tree order, each named by its
    ''' class and holding the values of its property list. Tab pages are left to their tab buttons,
    ''' which create them again; the elements on a page are written.
    ''' </summary>
    Private Sub SaveAs(ByVal path As String)
        Dim project As New XElement("project", New XAttribute("type", ProjectType), _
                                    New XAttribute("pathconfigure", PathConfigure.Substring(Application.StartupPath.Length + 1)))
        SaveChildren(MainFormPrj, project)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        project.Save(path)
        NowProjectPath = path
        NowProjectName = IO.Path.GetFileNameWithoutExtension(path)
        ProjectSaved = True
        Me.Text = "Stalker UI Creator - " & NowProjectName
    End Sub

    Private Sub SaveChildren(ByVal cntrl As Control, ByVal project As XElement)
        For Each element As Control In cntrl.Controls
            If TypeOf element.Tag Is Elements AndAlso element.Name.Split("_")(0) <> "ispage" Then
                Dim saved As New XElement(CStr(element.Tag.ClassName))
                For Each prop As String In PropertyList(saved.Name.LocalName).Split("|")
                    saved.Add(New XElement(prop, ReadWriteProperty(1, prop, element.Tag)))
                Next
                project.Add(saved)
            End If
            SaveChildren(element, project)
        Next
    End Sub
#End Region

#Region "Построение"
    ''' <summary>
    ''' Whether el's XML element stays open after its properties, for the elements inside it: it
    ''' holds controls other than labels. Check boxes, radio buttons, spins and track bars are
    ''' closed at once, as their inner controls are their own parts.
    ''' </summary>
    Private Function StaysOpen(ByVal el As Control) As Boolean
        If TypeOf el Is CheckBox OrElse TypeOf el Is RadioButton OrElse _
           TypeOf el.Tag Is Elements.SSpinNum OrElse TypeOf el.Tag Is Elements.STrackBar Then Return False
        Return el.Controls.Cast(Of Control)().Any(Function(c) Not TypeOf c Is Windows.Forms.Label)
    End Function

    ''' <summary>
    ''' Lists in ElementsTree the element children of an element that stays open in the XML, and
    ''' adds its script lines: its xml:Init call in section 0 and, for each callback, a Register line
    ''' (section 3), an AddCallback line (section 1) and an empty handler (section 2).
    ''' </summary>
    Private Sub AppendScript(ByVal el As Control, ByVal ScriptString() As StringBuilder)
        If StaysOpen(el) Then
            Dim children As New ArrayList
            For Each child As Control In el.Controls
                If TypeOf child.Tag Is Elements AndAlso Not TypeOf child Is Windows.Forms.Label Then children.Add(child.Name)
            Next
            ElementsTree(el.Name) = children
        End If

        Dim elclass As String = el.Tag.ClassName
        Dim init As String
        Select Case elclass
            Case "SStatic" : init = "InitStatic"
            Case "SButton" : init = "Init3tButton"
            Case "SEditBox" : init = "InitEditBox"
            Case "SCheckBox" : init = "InitCheck"
            Case "SFrame" : init = "InitFrame"
            Case "SFrameLine" : init = "InitFrameLine"
            Case "SSpinNum" : init = If(el.Tag.IsFloat, "InitSpinFlt", "InitSpinNum")
            Case "SProgressBar" : init = "InitProgressBar"
            Case "STrackBar" : init = "InitTrackBar"
            Case "STabControl", "SRadioGroup" : init = "InitTab"
            Case "SComboBox" : init = "InitComboBox"
            Case "SList" : init = If(ProjectType = "COP", "InitListBox", "InitList")
            Case Else : Exit Sub ' tab and radio buttons live inside their tab's XML
        End Select
        ' The XML path is the element's name after its element ancestors' names.
        Dim path As String = el.Name
        Dim parent As String = "self"
        Dim ancestor As Control = el.Parent
        Do While TypeOf ancestor.Tag Is Elements
            If parent = "self" Then parent = "self." & ancestor.Name
            path = ancestor.Name & ":" & path
            ancestor = ancestor.Parent
        Loop
        If elclass = "SList" Then
            ScriptString(0).AppendLine(vbTab & "self." & el.Name & "_frame = xml:InitFrame(""" & path & "_frame"", " & parent & ")")
        End If
        ScriptString(0).AppendLine(vbTab & "self." & el.Name & " = xml:" & init & "(""" & path & """, " & parent & ")")

        Dim callbacks As String = CStr(el.Tag.callbacks).Trim("["c, "]"c)
        If callbacks = "" Then Exit Sub
        ScriptString(3).AppendLine(vbTab & "self:Register(self." & el.Name & ", """ & el.Name & """)")
        For Each callback As String In callbacks.Split(","c)
            callback = callback.Trim()
            ScriptString(1).AppendLine(vbTab & "self:AddCallback(""" & el.Name & """, ui_events." & callback & ", self." & el.Name & "_" & callback & ", self)")
            ScriptString(2).AppendLine("function " & NowProjectName & ":" & el.Name & "_" & callback & "()" & vbCrLf & "end" & vbCrLf)
        Next
    End Sub
#End Region
End Class
