Imports P = WindowsApplication1.My.MyProject

''' <summary>
''' settings.xml and its lists, help tips, О программе, Создать проект (FormNewProj) and the
''' property editors' dialogs: sound, callbacks, colour and light animation.
''' </summary>
Public Class DialogTests
    ''' <summary>
    ''' Each call reads the file from disk again, so it reflects what the program has written since,
    ''' such as tip flags set to False.
    ''' </summary>
    Private Shared Function Settings() As XElement
        Return XDocument.Load(MePath("data\settings.xml")).Root
    End Function

    ''' <summary>
    ''' Saves the open project to a fresh temporary folder and builds it through Проект > Построить;
    ''' returns the built window XML.
    ''' </summary>
    Private Shared Function Build(ByVal f As FormMain, ByVal name As String) As XElement
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "suic_dialogs", name)
        ' The folder is deleted first so an XML left over from an earlier run cannot pass for this
        ' build; the built file is the .suic name with an .xml extension.
        If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
        App.Call(f, "SaveAs", IO.Path.Combine(folder, name & ".suic"))
        ' The OK answer is arranged before the click because the message box opens inside
        ' PerformClick.
        Modal.AnswerMessage(DialogResult.OK)
        f.ПостроитьTSMenuItem.PerformClick()
        Return XDocument.Load(IO.Path.Combine(folder, name & ".xml")).Root
    End Function

    ''' <summary>
    ''' For each edition, the panel must list the pointer and then the edition's Elements value in
    ''' the same order, split on the vertical bar. ComboBox appears only for id 3, and every tooltip
    ''' must equal the matching elements_descr entry.
    ''' </summary>
    <Test> Public Sub NewProjectLoadsEditionLists()
        For id As Integer = 1 To 3
            Dim edition As String = GameidToStr(id)
            Dim f As FormMain = App.NewProject("lists", id)
            Dim s As XElement = Settings().Element(edition)
            Dim nodes = f.ElementsPanel.Nodes.Cast(Of TreeNode)().Skip(1)
            Assert.AreEqual("Указатель|" & s.Element("Elements").Value, f.ElementsPanel.Nodes(0).Text & "|" & String.Join("|", nodes.Select(Function(n) n.Text)), edition & " elements")
            Assert.AreEqual(id = 3, nodes.Any(Function(n) n.Text = "ComboBox"), edition & " ComboBox")
            Assert.IsTrue(nodes.All(Function(n) n.ToolTipText <> "" AndAlso n.ToolTipText = Settings().Element("elements_descr").Element(n.Text).Value), edition & " tooltips")
            ' The callback and animation dialogs fill their lists from the same edition node, in
            ' file order.
            Assert.AreEqual(s.Element("Callbacks").Value, String.Join("|", P.Forms.FormSelectCallbacks.CheckedListBox1.Items.Cast(Of String)()), edition & " callbacks")
            Dim anims = P.Forms.FormSelectAnim.AnimList.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text)
            Assert.AreEqual(s.Element("Anims").Value, String.Join("|", anims), edition & " anims")
            ' Each is a name LightAnim runs: another leaves it without a timer, and Start throws.
            For Each name As String In anims.ToList()
                ' Each listed name is built on the dialog's preview control and disposed at once,
                ' so any name LightAnim cannot run fails here.
                Dim la As New LightAnim(name, P.Forms.FormSelectAnim.TranspControl1)
                la.Disp()
            Next
        Next
    End Sub

    <Test> Public Sub TipShownOnceThenNotAgain()
        Dim f As FormMain = App.NewProject("tip", 1)
        Dim doc As XDocument = XDocument.Load(MePath("data\settings.xml"))
        ' Giving the AddElements tip some text marks it as not yet shown.
        doc.Root.Element("help").Element("AddElements").Value = "Добавляйте элементы"
        doc.Save(MePath("data\settings.xml"))
        For Each shown As Boolean In New Boolean() {True, False}
            App.Call(f, "CloseProject")
            ' LastMessage is cleared each round so it holds only what this round's
            ' CreateNewProject shows.
            Modal.LastMessage = Nothing
            If shown Then Modal.AnswerMessage(DialogResult.OK)
            f.CreateNewProject("tip", 1)
            ' The first creation shows the tip and writes False back to the file, so the second
            ' creation shows nothing and LastMessage stays Nothing.
            Assert.AreEqual(If(shown, "Добавляйте элементы", Nothing), Modal.LastMessage, "tip shown " & shown)
        Next
        Assert.AreEqual("False", Settings().Element("help").Element("AddElements").Value)
    End Sub

    <Test> Public Sub AboutBoxShowsTitleAndVersion()
        Dim asm As Reflection.Assembly = GetType(FormMain).Assembly
        ' The expected title comes from the assembly's AssemblyTitleAttribute and the version from
        ' the assembly name, so the test compares against the assembly itself rather than fixed
        ' strings.
        Dim title As String = asm.GetCustomAttributes(GetType(Reflection.AssemblyTitleAttribute), False).Cast(Of Reflection.AssemblyTitleAttribute)().First().Title
        Dim shown As String = Nothing
        ' The answer reads both labels while the box is open, then presses OK, which must close
        ' it.
        Modal.Answer(Of AboutBox1)(Sub(a)
            shown = a.LabelTitle.Text & "|" & a.LabelVersion.Text
            a.OKButton.PerformClick()
        End Sub)
        App.Main.ОПрограммеToolStripMenuItem.PerformClick()
        Assert.IsTrue(shown.Contains(title) AndAlso shown.Contains(asm.GetName().Version.ToString()), "about box shows " & shown)
        Assert.IsTrue(Not P.Forms.AboutBox1.Visible, "OK closes")
    End Sub

    <Test> Public Sub NewProjectDialogCreatesProject()
        Dim f As FormMain = App.Main
        f.ProjectSaved = True
        App.SilenceTips()
        Dim mine As String = MePath("data\configurations\mycs")
        ' A configurations folder whose type.txt says CS is listed beside the default CS
        ' configuration; the list is sorted before comparing, and CS is the one preselected.
        IO.Directory.CreateDirectory(mine)
        IO.File.WriteAllText(mine & "\type.txt", "CS")
        Dim listed As String = Nothing
        Modal.Answer(Of FormNewProj)(Sub(d)
            d.TBName.Text = "okno"
            d.CBType.SelectedIndex = 1
            listed = d.CBConfig.Text & "|" & String.Join(",", d.CBConfig.Items.Cast(Of String)().OrderBy(Function(x) x))
            d.CBConfig.SelectedItem = "mycs"
            d.BtnOk.PerformClick()
        End Sub)
        f.СоздатьПроектTSMenuItem.PerformClick()
        ' The folder is deleted right after the click, so the asserts check only what the project
        ' kept: its PathConfigure and ProjectType.
        IO.Directory.Delete(mine, True)
        Assert.AreEqual("CS|CS,mycs", listed, "CS configurations, the default preselected")
        Assert.IsTrue(f.Text.EndsWith(" - okno"), "caption " & f.Text)
        Assert.IsTrue(f.MainFormPrj.Controls.Count = 1 AndAlso TypeOf f.MainFormPrj.Controls(0).Tag Is Elements.SStatic, "root Static")
        ' After creation there is exactly one root Static, the caption ends with the name, all
        ' four project commands are enabled, and the main window is enabled again.
        Assert.IsTrue(f.СохранитьПроектTSMenuItem.Enabled AndAlso f.СохранитьПроэктКакTSMenuItem.Enabled AndAlso f.ЗакрытьПроектToolStripMenuItem.Enabled AndAlso f.ПостроитьTSMenuItem.Enabled, "menu enabled")
        Assert.AreEqual(mine & "|CS", f.PathConfigure & "|" & f.ProjectType)
        Assert.IsTrue(Not P.Forms.FormNewProj.Visible, "dialog closed")
        Assert.IsTrue(f.Enabled, "main window left disabled")
    End Sub

    <Test> Public Sub NewProjectDialogEmptyNameCreatesNothing()
        Dim f As FormMain = App.NewProject("old", 1)
        f.ProjectSaved = True
        ' A name of a single space counts as empty.
        Modal.Answer(Of FormNewProj)(Sub(d)
            d.TBName.Text = " "
            ' Clicked outside the answering timer, which the message box needs.
            d.BeginInvoke(New Action(AddressOf d.BtnOk.PerformClick))
        End Sub)
        ' The answers run in order: the name and OK, the message box, then Cancel on the dialog,
        ' which is still open after the message.
        Modal.AnswerMessage(DialogResult.OK)
        Modal.Answer(Of FormNewProj)(Sub(d) d.BtnCancel.PerformClick())
        f.СоздатьПроектTSMenuItem.PerformClick()
        ' Mono keeps the closed message box among the dialog's owned forms, and releasing it
        ' from the finalizer at exit lays out controls whose fonts are already gone.
        Dim dialog As FormNewProj = P.Forms.FormNewProj
        ' OwnedForms returns an array, so removing the forms while looping over it is allowed.
        For Each owned As Form In dialog.OwnedForms
            dialog.RemoveOwnedForm(owned)
        Next
        Assert.AreEqual("Введите имя проекта.", Modal.LastMessage)
        ' The old project is gone and nothing replaced it: no controls, ProjectLoaded is False,
        ' and Построить is disabled.
        Assert.IsTrue(f.MainFormPrj.Controls.Count = 0 AndAlso Not f.ProjectLoaded AndAlso Not f.ПостроитьTSMenuItem.Enabled, "a project was created")
    End Sub

    <Test> Public Sub SoundChosenOrKept()
        Dim f As FormMain = App.NewProject("snd", 1)
        Dim button = App.Place("Button", f.MainFormPrj.Controls(0), New Point(10, 10))
        ' Sounds are listed by their path under sounds, without the extension, next to none; an
        ' empty .ogg file is enough for pick to be listed.
        IO.Directory.CreateDirectory(f.PathConfigure & "\sounds\test")
        IO.File.WriteAllText(f.PathConfigure & "\sounds\test\pick.ogg", "")
        Dim listed As Boolean
        For Each ok As Boolean In New Boolean() {True, False}
            Modal.Answer(Of FormSelectSound)(Sub(d)
                listed = d.ListBox1.Items.Contains("none") AndAlso d.ListBox1.Items.Contains("test\pick")
                ' In the Cancel round none is selected and then discarded, so the value stays
                ' test\pick from the OK round.
                d.ListBox1.SelectedItem = If(ok, "test\pick", "none")
                If ok Then d.BtnOk.PerformClick() Else d.BtnCancel.PerformClick()
            End Sub)
            ' EditValue gets no context or provider; the dialog alone decides the value it
            ' returns.
            button.soundclick = New Elements.SButton.SoundListEditor().EditValue(Nothing, Nothing, button.soundclick)
            Assert.IsTrue(listed, "sounds listed")
            Assert.AreEqual("test\pick", button.soundclick, "OK " & ok)
        Next
    End Sub

    <Test> Public Sub CallbacksTickedAndReturned()
        Dim f As FormMain = App.NewProject("cb", 1)
        Dim button = App.Place("Button", f.MainFormPrj.Controls(0), New Point(10, 10))
        Dim ticked As String = Nothing
        ' The callbacks ticked, OK or Cancel, and the value that follows.
        For Each stp In {Tuple.Create("BUTTON_CLICKED,WINDOW_LBUTTON_DOWN", True, "[BUTTON_CLICKED,WINDOW_LBUTTON_DOWN]"),
                         Tuple.Create("", False, "[BUTTON_CLICKED,WINDOW_LBUTTON_DOWN]"), Tuple.Create("", True, "[]")}
            ' Each round records the boxes ticked on opening, which must match the value before it
            ' once wrapped in brackets. The rounds go like this: two ticked with OK gives both
            ' names; everything unticked with Cancel keeps them; everything unticked with OK gives
            ' [].
            Modal.Answer(Of FormSelectCallbacks)(Sub(d)
                Dim list As CheckedListBox = d.CheckedListBox1
                ticked = String.Join(",", list.CheckedItems.Cast(Of String)())
                For i As Integer = 0 To list.Items.Count - 1
                    list.SetItemChecked(i, stp.Item1.Split(","c).Contains(CStr(list.Items(i))))
                Next
                If stp.Item2 Then d.BtnOk.PerformClick() Else d.BtnCancel.PerformClick()
            End Sub)
            Dim before As String = button.callbacks
            button.callbacks = New Elements.PropEditorCallbacks().EditValue(Nothing, Nothing, button.callbacks)
            Assert.AreEqual(before, "[" & ticked & "]", "ticked on opening")
            Assert.AreEqual(stp.Item3, button.callbacks)
        Next
    End Sub

    <Test> Public Sub FourColoursReachBuiltXml()
        Dim f As FormMain = App.NewProject("clr", 2)
        Dim button = App.Place("Button", f.MainFormPrj.Controls(0), New Point(10, 10))
        ' Edition 2; the fourth colour is White only in the Cancel round, and that change must not
        ' reach the value.
        Dim colours() As Color = {Color.FromArgb(10, 20, 30), Color.FromArgb(40, 50, 60), Color.FromArgb(70, 80, 90), Color.FromArgb(100, 110, 120)}
        For Each ok As Boolean In New Boolean() {True, False}
            Modal.Answer(Of FormColorEdit)(Sub(d)
                d.CBAddSetingsColor.Checked = True
                d.PicAddColor1.BackColor = colours(0) : d.PicAddColor2.BackColor = colours(1)
                d.PicAddColor3.BackColor = colours(2) : d.PicAddColor4.BackColor = If(ok, colours(3), Color.White)
                If ok Then d.BtnOk.PerformClick() Else d.BtnCancel.PerformClick()
            End Sub)
            button.TextColor = New Elements.ColorEditor().EditValue(Nothing, Nothing, button.TextColor)
            ' Each colour is written as r,g,b followed by a semicolon, the last one included.
            Assert.AreEqual("10,20,30;40,50,60;70,80,90;100,110,120;", button.TextColor, "OK " & ok)
            Assert.IsTrue(f.Enabled, "main window left disabled")
        Next
        ' The button displays the first of the four colours.
        Assert.AreEqual(colours(0).ToArgb(), CType(button.ClassObj, Control).ForeColor.ToArgb(), "shown colour")
        Dim tc As XElement = Build(f, "clr").Element("Static1").Element("button1").Element("text_color")
        ' In the built XML, text_color has children e, h, t and d, in the same order as the four
        ' colours of the string, each holding r, g and b attributes.
        Assert.AreEqual("10,20,30;40,50,60;70,80,90;100,110,120", String.Join(";", {"e", "h", "t", "d"}.Select(Function(s) tc.Element(s).@r & "," & tc.Element(s).@g & "," & tc.Element(s).@b)), "text_color")
    End Sub

    <Test> Public Sub AnimationAndFlagsReachBuiltXml()
        Dim f As FormMain = App.NewProject("anim", 1)
        Dim st = App.Place("Static", f.MainFormPrj.Controls(0), New Point(10, 10))
        ' The test uses edition 1; the OK round picks ui_btn_hint and the Cancel round picks
        ' intro_1, which Cancel then discards.
        st.texture = "ui_hud\ui_hud_shk_health"
        Dim opacity As Integer = 100
        Dim preview As Boolean = True
        For Each ok As Boolean In New Boolean() {True, False}
            Modal.Answer(Of FormSelectAnim)(Sub(d)
                d.CHBNoAnim.Checked = False
                d.AnimList.SelectedNode = d.AnimList.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = If(ok, "ui_btn_hint", "intro_1"))
                ' The 300 ms pump lets the preview's timers run, so its opacity must have dropped
                ' below 100 by the time it is read in the OK round.
                App.Pump(300)
                If ok Then opacity = d.TranspControl1.Opacity
                ' Ticking the selected item shows the preview of the new flags.
                d.CheckedListBox1.SelectedIndex = 2
                ' Item 2 is unticked in the OK round and ticked in the Cancel round, and the
                ' preview must switch between TextureBM and FullBM to match.
                d.CheckedListBox1.SetItemChecked(2, Not ok)
                App.Pump()
                preview = preview AndAlso d.TranspControl1.BackImage Is App.Field(d, If(ok, "TextureBM", "FullBM"))
                If ok Then d.Button1.PerformClick() Else d.Button2.PerformClick()
            End Sub)
            st.light_anim = New Elements.SStatic.AnimEditor().EditValue(Nothing, Nothing, st.light_anim)
            Assert.AreEqual("ui_btn_hint", st.light_anim, "OK " & ok)
            ' After both rounds la_text is the only flag that is False, so the Cancel round's tick
            ' did not stick.
            Assert.IsTrue(st.la_alpha AndAlso st.la_texture AndAlso Not st.la_text AndAlso st.la_cyclic, "flags after OK " & ok)
        Next
        Assert.IsTrue(opacity < 100, "preview not animated")
        Assert.IsTrue(preview, "preview of the ticked flags")
        Dim x As XElement = Build(f, "anim").Element("Static1").Element("Static2")
        ' In the built XML each flag becomes 1 or 0 beside the animation name.
        Assert.AreEqual("ui_btn_hint|1|1|0|1", String.Join("|", {"light_anim", "la_alpha", "la_texture", "la_text", "la_cyclic"}.Select(Function(a) x.Attribute(a).Value)))
    End Sub
End Class

