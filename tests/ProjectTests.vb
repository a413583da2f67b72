Imports System.Xml

''' <summary>
''' Save, Save As, Open, Close and Build, through the program's menus and hot keys.
''' </summary>
Public Class ProjectTests
    Private Shared Function TempPath(ByVal name As String) As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "suic_tests", name)
        If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
        Return IO.Path.Combine(folder, name & ".suic")
    End Function

    ''' <summary>
    ''' Every element's class, parent and property values, read as SaveAs reads them.
    ''' </summary>
    Private Shared Function Snapshot(ByVal f As FormMain, ByVal cntrl As Control, Optional ByVal into As List(Of String) = Nothing) As List(Of String)
        If into Is Nothing Then into = New List(Of String)
        For Each c As Control In cntrl.Controls
            If TypeOf c.Tag Is Elements Then
                Dim line As String = c.Tag.ClassName
                For Each prop As String In CStr(CType(App.Field(f, "PropertyList"), Hashtable)(c.Tag.ClassName)).Split("|")
                    line &= " " & prop & "=" & App.Call(f, "ReadWriteProperty", 1, prop, c.Tag, Nothing)
                Next
                into.Add(line)
            End If
            Snapshot(f, c, into)
        Next
        Return into
    End Function

    <Test> Public Sub RoundTripKeepsEveryElement()
        Dim f As FormMain = App.NewProject("round", 3)
        Dim root As Control = f.MainFormPrj.Controls(0)
        App.Place("Static", root, New Point(10, 10))
        Dim tab = App.Place("TabControl", f.MainFormPrj, New Point(300, 20))
        Dim page As Control = tab.ClassObj.Controls(1).Tag.tabform.ClassObj
        App.Place("CheckBox", page, New Point(5, 5))
        App.Place("RadioGroup", f.MainFormPrj, New Point(300, 300))
        App.Place("ComboBox", f.MainFormPrj, New Point(600, 20)).Items = New String() {"один", "два"}
        App.Place("ComboBox", f.MainFormPrj, New Point(600, 80))
        App.Place("EditBox", f.MainFormPrj, New Point(600, 150)).TextAlign = HorizontalAlignment.Right
        Dim st = App.Place("Static", f.MainFormPrj, New Point(600, 200))
        st.text = "без текстуры"
        For Each el In New String() {"Button", "List", "Frame", "FrameLine", "SpinNum", "ProgressBar"}
            App.Place(el, root, New Point(20, 150))
        Next
        App.Place("TrackBar", root, New Point(20, 150)).TrackStep = 0.5F
        Dim before As List(Of String) = Snapshot(f, f.MainFormPrj)
        Dim path As String = TempPath("round")
        Modal.AnswerFile(path)
        f.СохранитьПроэктКакTSMenuItem.PerformClick()
        Assert.AreEqual("Stalker UI Creator - round", f.Text, "caption after Save As")

        f.ЗакрытьПроектToolStripMenuItem.PerformClick()
        Assert.AreEqual(0, f.MainFormPrj.Controls.Count, "closed")
        ' Opened where the decimal separator is a dot, the step 0.5 stays 0.5.
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Dim after As List(Of String)
        Try
            Modal.AnswerFile(path)
            f.ОткрытьПроектTSMenuItem.PerformClick()
            Assert.AreEqual(0, Modal.Unanswered, "no open dialog")
            after = Snapshot(f, f.MainFormPrj)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Assert.AreEqual(String.Join(vbLf, before), String.Join(vbLf, after), "elements after reopening")
        Assert.IsTrue(f.ProjectSaved AndAlso f.ПостроитьTSMenuItem.Enabled, "opened project state")
    End Sub

    <Test> Public Sub SaveOnNewProjectAsksForTheFile()
        Dim f As FormMain = App.NewProject("asked", 1)
        Modal.AnswerFile(Nothing)
        f.СохранитьПроектTSMenuItem.PerformClick()
        Assert.AreEqual(0, Modal.Unanswered, "no save dialog")
        Dim path As String = TempPath("asked")
        Modal.AnswerFile(path)
        f.СохранитьПроектTSMenuItem.PerformClick()
        Assert.IsTrue(IO.File.Exists(path), "not saved where asked")
    End Sub

    <Test> Public Sub ClosePromptCancelKeepsNoDiscards()
        Dim f As FormMain = App.NewProject("prompt", 2)
        Dim path As String = TempPath("prompt")
        App.Call(f, "SaveAs", path)
        App.Place("Frame", f.MainFormPrj, New Point(300, 20))
        Modal.AnswerMessage(DialogResult.Cancel)
        f.ЗакрытьПроектToolStripMenuItem.PerformClick()
        Assert.AreEqual("Сохранить изменения?", Modal.LastMessage)
        Assert.IsTrue(f.ProjectLoaded AndAlso f.MainFormPrj.Controls.Count = 2, "Cancel closed the project")
        Modal.AnswerMessage(DialogResult.No)
        f.ЗакрытьПроектToolStripMenuItem.PerformClick()
        Assert.IsTrue(Not f.ProjectLoaded AndAlso f.MainFormPrj.Controls.Count = 0, "No kept the project")
        Assert.IsTrue(Not IO.File.ReadAllText(path).Contains("SFrame"), "No saved the change")
    End Sub

    Private Shared Sub HotKey(ByVal f As FormMain, ByVal id As Integer)
        App.Call(f, "WndProc", Message.Create(f.Handle, &H312, New IntPtr(id), IntPtr.Zero))
    End Sub

    <Test> Public Sub HotKeysSaveAndBuild()
        Dim f As FormMain = App.NewProject("keys", 1)
        Dim path As String = TempPath("keys")
        App.Call(f, "SaveAs", path)
        App.Place("Frame", f.MainFormPrj, New Point(300, 20))
        HotKey(f, 300)
        Assert.IsTrue(IO.File.ReadAllText(path).Contains("SFrame") AndAlso f.ProjectSaved, "Ctrl+S did not save")
        Modal.AnswerMessage(DialogResult.OK)
        HotKey(f, 304)
        Assert.AreEqual("Построение проекта успешно завершено!", Modal.LastMessage)
        Assert.IsTrue(IO.File.Exists(IO.Path.ChangeExtension(path, ".xml")) AndAlso IO.File.Exists(IO.Path.ChangeExtension(path, ".script")), "Ctrl+B did not build")
    End Sub

    <Test> Public Sub BuildWritesNestedXmlAndScriptPerEdition()
        For id As Integer = 1 To 3
            Dim edition As String = GameidToStr(id)
            Dim f As FormMain = App.NewProject("wnd", id)
            Dim root As Control = f.MainFormPrj.Controls(0)
            Dim button = App.Place("Button", root, New Point(10, 10))
            App.Place("Static", root, New Point(10, 50)).text = "Надпись"
            App.Place("List", root, New Point(10, 100)).TextColor = "10,20,30;40,50,60;70,80,90;100,110,120;"
            Dim tab = App.Place("TabControl", f.MainFormPrj, New Point(400, 20))
            Dim page As Control = tab.ClassObj.Controls(1).Tag.tabform.ClassObj
            App.Place("Frame", page, New Point(5, 5))
            App.Place("RadioGroup", f.MainFormPrj, New Point(400, 300))
            If id = 3 Then App.Place("ComboBox", f.MainFormPrj, New Point(700, 20))
            Dim path As String = TempPath("wnd")
            App.Call(f, "SaveAs", path)
            Modal.AnswerMessage(DialogResult.OK)
            f.ПостроитьTSMenuItem.PerformClick()

            Dim xml As XDocument = XDocument.Load(IO.Path.ChangeExtension(path, ".xml"))
            Dim w As XElement = xml.Root
            Assert.AreEqual("wnd", w.Name.LocalName)
            Assert.IsTrue(w.Element("Static1").Element("button1") IsNot Nothing, edition & ": button in the root Static")
            Assert.AreEqual("Надпись", CStr(w.Element("Static1").Element("Static2").Element("text")), edition & ": Static text")
            Assert.IsTrue(w.Element("Static1").Element("List1_frame") IsNot Nothing AndAlso w.Element("Static1").Element("List1") IsNot Nothing, edition & ": list frame and list")
            Dim font As XElement = w.Element("Static1").Element("List1").Element("font")
            Assert.AreEqual("10,20,30", font.@r & "," & font.@g & "," & font.@b, edition & ": list font colour")
            Assert.AreEqual(2, w.Element("tabcontrol1").Elements("button").Count, edition & ": tab buttons inside the tab control")
            Assert.IsTrue(w.Element(page.Name).Element("frame1") IsNot Nothing, edition & ": element on the page")
            Assert.AreEqual(2, w.Element("radiogroup1").Elements("button").Count, edition & ": radio buttons")
            If id = 3 Then Assert.IsTrue(w.Element("combobox1") IsNot Nothing, "combo box")

            Dim script As String = IO.File.ReadAllText(IO.Path.ChangeExtension(path, ".script"))
            For Each line As String In New String() {
                    "class ""wnd"" (CUIScriptWnd)",
                    "self.Static1 = xml:InitStatic(""Static1"", self)",
                    "self.button1 = xml:Init3tButton(""Static1:button1"", self.Static1)",
                    "self.Static2 = xml:InitStatic(""Static1:Static2"", self.Static1)",
                    "self.List1_frame = xml:InitFrame(""Static1:List1_frame"", self.Static1)",
                    "self.List1 = xml:" & If(id = 3, "InitListBox", "InitList") & "(""Static1:List1"", self.Static1)",
                    "self.tabcontrol1 = xml:InitTab(""tabcontrol1"", self)",
                    "self.frame1 = xml:InitFrame(""" & page.Name & ":frame1"", self." & page.Name & ")",
                    "self.radiogroup1 = xml:InitTab(""radiogroup1"", self)",
                    "self:Register(self.button1, ""button1"")",
                    "self:AddCallback(""button1"", ui_events.BUTTON_CLICKED, self.button1_BUTTON_CLICKED, self)",
                    "function wnd:button1_BUTTON_CLICKED()",
                    If(id = 1, "self:Init(0,0,1024,768)", "self:SetWndRect(Frect():set(0,0,1024,768))"),
                    If(id = 3, "self:HideDialog()", "self:GetHolder():start_stop_menu(self, true)")}
                Assert.IsTrue(script.Contains(line), edition & ": script lacks " & line)
            Next
            Assert.IsTrue(Not script.Contains("self.tabcontrol1_TabBtn") AndAlso Not script.Contains("self.radiogroup1_RadBtn"), edition & ": tab or radio button initialised")
            If id = 3 Then Assert.IsTrue(script.Contains("self.combobox1 = xml:InitComboBox(""combobox1"", self)"), "combo box line")
        Next
    End Sub
End Class
