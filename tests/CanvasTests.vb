''' <summary>
''' The start, and the canvas: adding, selecting, moving and resizing elements, tab controls and
''' radio groups, a Static's text.
''' </summary>
Public Class CanvasTests
    ''' <summary>
    ''' With no project open, the caption is the bare title and all four project commands are off;
    ''' ProjectSaved is set first, as App.NewProject does before CloseProject.
    ''' </summary>
    <Test> Public Sub StartLoadsMainForm()
        Dim f As FormMain = App.Main
        f.ProjectSaved = True
        App.Call(f, "CloseProject")
        Assert.AreEqual("Stalker UI Creator", f.Text)
        Assert.IsTrue(Not f.СохранитьПроектTSMenuItem.Enabled AndAlso Not f.СохранитьПроэктКакTSMenuItem.Enabled AndAlso _
                      Not f.ЗакрытьПроектToolStripMenuItem.Enabled AndAlso Not f.ПостроитьTSMenuItem.Enabled, "project commands enabled with no project")
    End Sub

    ''' <summary>
    ''' The editions run from id 1 to 3; within each, every panel node after the first (the pointer)
    ''' is placed at 300,200, and its wrapper's ClassName is the node text with an S prefix, so
    ''' Button gives SButton.
    ''' </summary>
    <Test> Public Sub AddsEveryElementOfEachEdition()
        For id As Integer = 1 To 3
            Dim f As FormMain = App.NewProject("add" & id, id)
            For Each node As TreeNode In f.ElementsPanel.Nodes.Cast(Of TreeNode)().Skip(1).ToList()
                Dim el = App.Place(node.Text, f.MainFormPrj, New Point(300, 200))
                Assert.AreEqual("S" & node.Text, el.ClassName, "added type")
                Assert.IsTrue(f.MainFormPrj.Controls.Contains(el.ClassObj), node.Text & " not in the workspace")
                Assert.AreEqual(New Point(300, 200), el.ClassObj.Location, node.Text & " location")
                ' After each addition the panel goes back to the pointer, which is why Place picks
                ' the node again for every element.
                Assert.AreEqual("Указатель", f.ElementsPanel.SelectedNode.Text, "panel back to the pointer")
                f.MainFormPrj.Controls.Remove(el.ClassObj)
            Next
            ' A button shows the configuration's ui_button_ordinary_e.
            Dim button = App.Place("Button", f.MainFormPrj, New Point(0, 0))
            ' The expected texture is read straight from the configuration folder, and the
            ' button's first pixel and its whole size must match that file.
            Dim file As New Bitmap(GdiPath(f.PathConfigure & "\ui_common\ui_button_ordinary_e.bmp"))
            Assert.AreEqual(file.GetPixel(1, 1), CType(button.ClassObj.BackgroundImage, Bitmap).GetPixel(1, 1), "button texture")
            Assert.AreEqual(file.Size, button.size, "button takes its texture's size")
        Next
    End Sub

    ''' <summary>
    ''' With Minimum 20, a value of 20 leaves the left edge transparent at mid-height, so nothing is
    ''' filled yet.
    ''' </summary>
    <Test> Public Sub ProgressBarFillsFromItsMinimum()
        Dim f As FormMain = App.NewProject("bar", 1)
        Dim bar = App.Place("ProgressBar", f.MainFormPrj, New Point(300, 20))
        bar.Minimum = 20
        bar.ProgressValue = 20
        Dim img As Bitmap = bar.ClassObj.BackgroundImage
        Assert.AreEqual(0, CInt(img.GetPixel(1, img.Height \ 2).A), "filled at the minimum")
        bar.ProgressValue = 60
        img = bar.ClassObj.BackgroundImage
        ' A value of 60 must fill to about half the width: opaque at 40 percent, transparent at 60
        ' percent.
        Assert.IsTrue(img.GetPixel(img.Width * 4 \ 10, img.Height \ 2).A > 0 AndAlso img.GetPixel(img.Width * 6 \ 10, img.Height \ 2).A = 0, "half way")
    End Sub

    ''' <summary>
    ''' Node 0 is the pointer, so a release on the workspace adds nothing, and the only control left
    ''' is the project's root Static.
    ''' </summary>
    <Test> Public Sub PointerAddsNothing()
        Dim f As FormMain = App.NewProject("p", 1)
        f.ElementsPanel.SelectedNode = f.ElementsPanel.Nodes(0)
        App.Mouse(f.MainFormPrj, "Up", MouseButtons.Left, 300, 300)
        Assert.AreEqual(1, f.MainFormPrj.Controls.Count, "workspace controls")
    End Sub

    ''' <summary>
    ''' A press on a Static while Button is chosen makes Moving set Adding and skip selection, and
    ''' the release passes its own e.Location. The new element therefore sits at 20,30 in the
    ''' Static's coordinates, with the Static as its parent.
    ''' </summary>
    <Test> Public Sub ClickOnStaticAddsInsideIt()
        Dim f As FormMain = App.NewProject("s", 1)
        Dim root As Control = f.MainFormPrj.Controls(0)
        Dim el = App.Place("Button", root, New Point(20, 30))
        Assert.AreEqual(root, el.ClassObj.Parent, "parent")
        Assert.AreEqual(New Point(20, 30), el.point)
    End Sub

    <Test> Public Sub SelectsByClickAndByBrowser()
        Dim f As FormMain = App.NewProject("sel", 1)
        Dim a = App.Place("Frame", f.MainFormPrj, New Point(300, 10))
        Dim b = App.Place("Frame", f.MainFormPrj, New Point(300, 200))
        ' A left press on the element runs Moving's MouseDown, which calls DrawSelectionElement;
        ' the private OldDrawedEl field shows which control is framed.
        App.Mouse(a.ClassObj, "Down", MouseButtons.Left, 5, 5)
        Assert.AreEqual(a, f.PropertyGrid1.SelectedObject, "grid after click")
        Assert.AreEqual(a.ClassObj, App.Field(f, "OldDrawedEl"), "framed after click")
        ' Choosing the element's node in the browser, found by its name, must select it and frame
        ' it just as a click does.
        f.BrowserElements.SelectedNode = f.BrowserElements.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = b.name)
        Assert.AreEqual(b, f.PropertyGrid1.SelectedObject, "grid after browser")
        Assert.AreEqual(b.ClassObj, App.Field(f, "OldDrawedEl"), "framed after browser")
    End Sub

    <Test> Public Sub DragMovesAndCornerResizes()
        Dim f As FormMain = App.NewProject("drag", 1)
        Dim el = App.Place("Frame", f.MainFormPrj, New Point(300, 100))
        Dim c As Control = el.ClassObj
        Dim size As Size = c.Size
        ' Press at 10,10 and move to 30,15: Moving shifts the element by 30-10 and 15-10, so
        ' 300,100 becomes 320,105.
        App.Mouse(c, "Down", MouseButtons.Left, 10, 10)
        App.Mouse(c, "Move", MouseButtons.Left, 30, 15)
        App.Mouse(c, "Up", MouseButtons.Left, 30, 15)
        Assert.AreEqual(New Point(320, 105), c.Location, "moved")
        ' A press 2 pixels inside the corner falls in the 8-pixel grip of a Sizable frame, so the
        ' move that follows resizes it to exactly e.X and e.Y, and the Location stays unchanged.
        App.Mouse(c, "Down", MouseButtons.Left, size.Width - 2, size.Height - 2)
        App.Mouse(c, "Move", MouseButtons.Left, size.Width + 38, size.Height + 18)
        Assert.AreEqual(New Size(size.Width + 38, size.Height + 18), c.Size, "resized")
        Assert.AreEqual(New Point(320, 105), c.Location, "resizing keeps the place")
        Dim check = App.Place("CheckBox", f.MainFormPrj, New Point(300, 300))
        Dim cb As Control = check.ClassObj
        size = cb.Size
        ' A check box is not Sizable, so InGrip is False and the same corner drag moves it
        ' instead; only its size is checked.
        App.Mouse(cb, "Down", MouseButtons.Left, size.Width - 2, size.Height - 2)
        App.Mouse(cb, "Move", MouseButtons.Left, size.Width + 20, size.Height + 20)
        Assert.AreEqual(size, cb.Size, "a check box is not resized")
    End Sub

    <Test> Public Sub RightClickTargetsDelete()
        Dim f As FormMain = App.NewProject("del", 2)
        Dim el = App.Place("EditBox", f.MainFormPrj, New Point(300, 100))
        ' Only a right press sets MouseRightClickedElement, and ToolStripMenuItem1 then deletes
        ' that element from both the workspace and the browser.
        App.Mouse(el.ClassObj, "Down", MouseButtons.Right, 3, 3)
        Assert.AreEqual(el.ClassObj, f.MouseRightClickedElement)
        f.ToolStripMenuItem1.PerformClick()
        Assert.IsTrue(Not f.MainFormPrj.Controls.Contains(el.ClassObj), "deleted")
        Assert.IsTrue(Not f.BrowserElements.Nodes.Cast(Of TreeNode)().Any(Function(n) n.Text = el.name), "left in the browser")
    End Sub

    ''' <summary>
    ''' Tab pages are direct children of MainFormPrj named with the ispage_ prefix, not children of
    ''' the tab control.
    ''' </summary>
    Private Function Pages(ByVal f As FormMain) As List(Of Control)
        Return f.MainFormPrj.Controls.Cast(Of Control)().Where(Function(c) c.Name.StartsWith("ispage_")).ToList()
    End Function

    Private Function TabButtons(ByVal tab As Control) As List(Of Object)
        ' The buttons are returned as Object so the tests can reach tabform, active, point and
        ' size through late binding.
        Return tab.Controls.Cast(Of Control)().Select(Function(c) c.Tag).OfType(Of Elements.STabButton)().Cast(Of Object)().ToList()
    End Function

    ''' <summary>
    ''' A new tab control comes with two buttons and two pages, and its first page sits directly
    ''' below it, at 300,20 plus the control's height.
    ''' </summary>
    <Test> Public Sub TabControlPagesAndTheirMenus()
        Dim f As FormMain = App.NewProject("tabs", 1)
        Dim tab As Control = App.Place("TabControl", f.MainFormPrj, New Point(300, 20)).ClassObj
        Dim buttons = TabButtons(tab)
        Assert.AreEqual(2, buttons.Count, "tab buttons")
        Assert.AreEqual(2, Pages(f).Count, "pages")
        Assert.AreEqual(New Point(300, 20 + tab.Height), buttons(0).tabform.point, "page below the tab control")
        ' Clicking the second button makes it the only active one and shows only its page; pages
        ' never appear in the element browser.
        buttons(1).ClassObj.PerformClick()
        Assert.IsTrue(buttons(1).active AndAlso Not buttons(0).active, "second tab active")
        Assert.IsTrue(buttons(1).tabform.ClassObj.Visible AndAlso Not buttons(0).tabform.ClassObj.Visible, "only the second page shown")
        Assert.IsTrue(Not f.BrowserElements.Nodes.Cast(Of TreeNode)().Any(Function(n) n.Text.StartsWith("ispage_")), "pages in the browser")

        ' ToolStripMenuItem3, run on the tab control, adds a third button to the right of the
        ' first two (x is their widths summed, y is 0) and makes it active, which hides the
        ' previous page.
        f.MouseRightClickedElement = tab
        f.ToolStripMenuItem3.PerformClick()
        buttons = TabButtons(tab)
        Assert.AreEqual(3, buttons.Count, "Добавить вкладку")
        Assert.AreEqual(New Point(buttons(0).size.Width + buttons(1).size.Width, 0), buttons(2).point, "third tab at the right")
        Assert.IsTrue(buttons(2).active AndAlso Not buttons(1).tabform.ClassObj.Visible, "a new tab is the active one")

        ' ToolStripMenuItem5 toggles the tab control and its pages together: first to Transparent,
        ' then back to White and LightGray.
        f.ToolStripMenuItem5.PerformClick()
        Assert.AreEqual(Color.Transparent, tab.BackColor, "transparent tab control")
        Assert.AreEqual(Color.Transparent, buttons(0).tabform.ClassObj.BackColor, "transparent page")
        f.ToolStripMenuItem5.PerformClick()
        Assert.AreEqual(Color.White, tab.BackColor, "opaque tab control")
        Assert.AreEqual(Color.LightGray, buttons(0).tabform.ClassObj.BackColor, "opaque page")

        ' Deleting a tab button with ToolStripMenuItem4 takes its page with it, so the three
        ' buttons and pages drop to two.
        f.MouseRightClickedElement = buttons(0).ClassObj
        f.ToolStripMenuItem4.PerformClick()
        Assert.AreEqual(2, TabButtons(tab).Count, "tab button deleted")
        Assert.AreEqual(2, Pages(f).Count, "its page deleted")

        ' buttons still holds the list from before the deletion, so buttons(2) is the third
        ' button; deleting its page removes that button as well.
        f.MouseRightClickedElement = buttons(2).tabform.ClassObj
        f.ToolStripMenuItem_DeleteTabPage.PerformClick()
        Assert.AreEqual(1, Pages(f).Count, "page deleted")
        Assert.IsTrue(Not TabButtons(tab).Contains(buttons(2)), "its active tab button deleted")

        ' ToolStripMenuItem2 removes the tab control, and with it every page still present.
        f.MouseRightClickedElement = tab
        f.ToolStripMenuItem2.PerformClick()
        Assert.IsTrue(Not f.MainFormPrj.Controls.Contains(tab), "tab control deleted")
        Assert.AreEqual(0, Pages(f).Count, "with its pages")
    End Sub

    <Test> Public Sub PageMovesCarryTheTabControl()
        Dim f As FormMain = App.NewProject("tabmove", 3)
        Dim tab As Control = App.Place("TabControl", f.MainFormPrj, New Point(300, 20)).ClassObj
        Dim page As Control = TabButtons(tab)(0).tabform.ClassObj
        ' Moving a page by setting Location drags the tab control along, keeping it directly
        ' above: 350,200 puts the control at 350,200 minus its height.
        page.Location = New Point(350, 200)
        Assert.AreEqual(New Point(350, 200 - tab.Height), tab.Location)
    End Sub

    <Test> Public Sub RadioGroupAndItsMenu()
        Dim f As FormMain = App.NewProject("radio", 1)
        ' A new group holds two radio buttons; ToolStripMenuAddRadio stacks a third under them, at
        ' the sum of their heights.
        Dim group As Control = App.Place("RadioGroup", f.MainFormPrj, New Point(300, 20)).ClassObj
        Dim radios = group.Controls.Cast(Of Control)().Where(Function(c) TypeOf c.Tag Is Elements.SRadioButton).ToList()
        Assert.AreEqual(2, radios.Count, "radio buttons")
        f.MouseRightClickedElement = group
        f.ToolStripMenuAddRadio.PerformClick()
        radios = group.Controls.Cast(Of Control)().Where(Function(c) TypeOf c.Tag Is Elements.SRadioButton).ToList()
        Assert.AreEqual(3, radios.Count, "Добавить переключатель")
        Assert.AreEqual(radios(0).Height + radios(1).Height, radios(2).Top, "stacked below")
        ' The transparency item toggles between Transparent and Gray, and ToolStripRemoveRad
        ' deletes the whole group.
        f.ToolStripMenuRadMakeTransp.PerformClick()
        Assert.AreEqual(Color.Transparent, group.BackColor)
        f.ToolStripMenuRadMakeTransp.PerformClick()
        Assert.AreEqual(Color.Gray, group.BackColor)
        f.ToolStripRemoveRad.PerformClick()
        Assert.IsTrue(Not f.MainFormPrj.Controls.Contains(group), "radio group deleted")
    End Sub

    <Test> Public Sub StaticTextShowsInItsColourAndWraps()
        Dim f As FormMain = App.NewProject("text", 1)
        Dim st = App.Place("Static", f.MainFormPrj, New Point(300, 20))
        ' TextColor is a comma-separated string, and the label shows it as an opaque colour, so
        ' 10,200,30 gives alpha 255.
        st.TextColor = "10,200,30"
        st.text = "Привет"
        Dim label As Label = st.LabelOnStatic
        Assert.IsTrue(st.ClassObj.Controls.Contains(label), "label on the Static")
        Assert.AreEqual("Привет", label.Text)
        Assert.AreEqual(Color.FromArgb(255, 10, 200, 30), label.ForeColor, "text colour")
        Assert.AreEqual(f.ContextMenuStripAllEls, label.ContextMenuStrip, "the Static's menu")
        ' Sixty words joined by spaces wrap within the Static's width while complex_mode is on;
        ' with it off, the label grows past that width.
        st.text = String.Join(" ", Enumerable.Repeat("слово", 60))
        Assert.IsTrue(label.Width <= st.size.Width, "wraps at the Static's width")
        st.complex_mode = False
        Assert.IsTrue(label.Width > st.size.Width, "no wrap without complex_mode")
    End Sub

    <Test> Public Sub DraggingTheTextMovesItOrItsStatic()
        Dim f As FormMain = App.NewProject("drag", 1)
        Dim st = App.Place("Static", f.MainFormPrj, New Point(300, 20))
        st.texture = "ui_common\ui_button_ordinary_e"
        st.text = "текст"
        Dim label As Label = st.LabelOnStatic
        ' Over a textured Static the drag moves only the label: from 2,2 to 12,7 shifts it by 10,5
        ' inside the Static.
        App.Mouse(label, "Down", MouseButtons.Left, 2, 2)
        App.Mouse(label, "Move", MouseButtons.Left, 12, 7)
        Assert.AreEqual(New Point(10, 5), label.Location, "label moved inside the textured Static")
        st.texture = "none"
        ' Once the texture is none, a right press on the text targets the Static; the drag then
        ' moves the Static by 20,10, and the Static takes the label's size.
        App.Mouse(label, "Down", MouseButtons.Right, 2, 2)
        Assert.AreEqual(st.ClassObj, f.MouseRightClickedElement, "right click on the text")
        App.Mouse(label, "Move", MouseButtons.Left, 22, 12)
        Assert.AreEqual(New Point(320, 30), st.point, "untextured Static moved")
        Assert.AreEqual(label.Size, st.size, "untextured Static shrinks to its text")
    End Sub
End Class
