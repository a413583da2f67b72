' Turns the controls placed on the design form into an XML layout file and a matching script file,
' both written beside the saved project file. BuildProj walks the MainFormPrj control tree through
' BuildElement and BuildChildren, which share one XmlTextWriter and four StringBuilders that
' collect the script sections. A separate recursive search over the form's own controls records a
' control with a given name in SearchedParent. BuildProj needs the project saved first, because
' NowProjectPath gives the output location.
Imports System.IO
Imports System.Xml
Imports System.Text
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    Private Sub SearchParentControl(ByVal Name As String)
        For Each control_ In Controls
            ' A match ends the loop at this level, so the matching control's own children are not
            ' searched.
            If IsParentNamed(control_, Name) = True Then Exit For
            SearchParentInChildren(control_, Name)
        Next
    End Sub

    Private Sub SearchParentInChildren(ByVal element As Control, ByVal Name As String)
        For Each control_ As Control In element.Controls
            If IsParentNamed(control_, Name) = True Then Exit For
            SearchParentInChildren(control_, Name)
        Next
    End Sub

    ''' <summary>
    ''' Stores the control in the shared SearchedParent field as a side effect before reporting the
    ''' match.
    ''' </summary>
    Private Function IsParentNamed(ByVal cntrl As Control, ByVal Name As String) As Boolean
        If cntrl.Name = Name Then
            SearchedParent = cntrl
            Return True
        End If
        Return False
    End Function

    Private Sub BuildProj()
        ' The build stops if saving reports False, so no files are written without a project path.
        If SaveAsDialog(False) = False Then Exit Sub
        Dim ProjFile As New System.IO.FileInfo(NowProjectPath)
        Dim ProjPath As String = ProjFile.DirectoryName + "\" + System.IO.Path.GetFileNameWithoutExtension(ProjFile.Name) + ".xml"
        Dim Writer As New XmlTextWriter(ProjPath, Encoding.GetEncoding(1251))
        ' Buffer 0 holds the class header and InitControls, 1 holds InitCallBacks, 2 holds Hide,
        ' and 3 is merged into InitControls just before its closing end.
        Dim ScriptString(3) As StringBuilder
        ScriptString(0) = New StringBuilder : ScriptString(1) = New StringBuilder : ScriptString(2) = New StringBuilder : ScriptString(3) = New StringBuilder
        Writer.WriteStartDocument()
        Writer.Formatting = Formatting.Indented
        Writer.Indentation = 4
        Writer.WriteStartElement(NowProjectName)

        Dim ProjFunc As String = "function " + NowProjectName + ":"
        ' SHOC projects size the window with Init, and other types use SetWndRect. Both use the
        ' same 1024x768 rectangle.
        Dim func_init As String = IIf(ProjectType = "SHOC", vbTab + "self:Init(0,0,1024,768)", vbTab + "self:SetWndRect(Frect():set(0,0,1024,768))")
        ScriptString(0).AppendLine("class """ + NowProjectName + """ (CUIScriptWnd)" + vbCrLf + vbCrLf + _
                                   ProjFunc + "__init() super()" + vbCrLf + _
                                   vbTab + "self:InitControls()" + vbCrLf + vbTab + "self:InitCallBacks()" + vbCrLf + _
                                   "end" + vbCrLf + vbCrLf + _
                                   ProjFunc + "__finalize()" + vbCrLf + _
                                   "end" + vbCrLf + vbCrLf + _
                                   ProjFunc + "InitControls()" + vbCrLf + _
                                   vbTab + "local xml = CScriptXmlInit()" + vbCrLf + _
                                   func_init + vbCrLf + _
                                   vbTab + "xml:ParseFile(""" + System.IO.Path.GetFileName(ProjPath) + """)")
        ScriptString(1).AppendLine(ProjFunc + "InitCallBacks()")
        ' Each top-level control is emitted before its descendants, giving a depth-first,
        ' parent-first order in both outputs.
        For Each control_ As Control In MainFormPrj.Controls
            BuildElement(control_, Writer, ScriptString)
            BuildChildren(control_, Writer, ScriptString)
        Next
        ScriptString(0).AppendLine(ScriptString(3).ToString)
        ScriptString(0).AppendLine("end")
        ScriptString(1).AppendLine("end")
        ' Only COP projects close with HideDialog; every other type calls start_stop_menu.
        If ProjectType <> "COP" Then
            ScriptString(2).AppendLine("function " + NowProjectName + ":Hide()" + vbCrLf + _
                                       vbTab + "self:GetHolder():start_stop_menu(self, true)" + vbCrLf + _
                                       "end" + vbCrLf)

        Else
            ScriptString(2).AppendLine("function " + NowProjectName + ":Hide()" + vbCrLf + _
                                       vbTab + "self:HideDialog()" + vbCrLf + _
                                       "end" + vbCrLf)
        End If

        ' ElementsTree is emptied after each build.
        Writer.Close()
        ElementsTree.Clear()
        Dim ScriptPath As String = ProjFile.DirectoryName + "\" + System.IO.Path.GetFileNameWithoutExtension(ProjFile.Name) + ".script"
        ' The sections are joined in fixed order: the class and InitControls, then the callbacks,
        ' then Hide.
        File.WriteAllText(ScriptPath, ScriptString(0).ToString + vbCrLf + ScriptString(1).ToString + vbCrLf + ScriptString(2).ToString)
        MsgBox("Построение проекта успешно завершено!", MsgBoxStyle.Information, "Проект " + NowProjectName)
    End Sub

    ''' <summary>
    ''' Recurses so every nested level is emitted right after its parent.
    ''' </summary>
    Private Sub BuildChildren(ByVal element As Control, ByVal writer As XmlTextWriter, ByVal ScriptString() As StringBuilder)
        For Each element_ As Control In element.Controls
            BuildElement(element_, writer, ScriptString)
            BuildChildren(element_, writer, ScriptString)
        Next
    End Sub


End Class
