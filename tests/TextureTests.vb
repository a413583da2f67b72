Imports System.IO
Imports System.Xml

''' <summary>
''' Each test starts a new project through Add and drives FormSelectTexture through Modal.Answer.
''' Assertions then read the element's texture properties and the image on its ClassObj.
''' </summary>
Public Class TextureTests
    ''' <summary>
    ''' The group or texture node of tree whose value (GetDirTextureNode) is value.
    ''' </summary>
    Private Shared Function Node(ByVal tree As TreeView, ByVal value As String) As TreeNode
        ' Only two levels under each top-level folder are searched: the group nodes, then their
        ' direct children. A value at folder level or deeper is not found.
        For Each folder As TreeNode In tree.Nodes
            For Each group As TreeNode In folder.Nodes
                If GetDirTextureNode(group) = value Then Return group
                For Each n As TreeNode In group.Nodes
                    If GetDirTextureNode(n) = value Then Return n
                Next
            Next
        Next
        ' Throwing makes a missing tree entry fail the test here, rather than surfacing later as a
        ' null SelectedNode.
        Throw New Exception("no node " & value)
    End Function

    ''' <summary>
    ''' Calling NewProject first means elements from earlier tests are not carried over. The element
    ''' is placed at (10,10) on the main form project.
    ''' </summary>
    Private Shared Function Add(ByVal elName As String) As Object
        App.NewProject("t", 1)
        Return App.Main.AddElement(elName, App.Main.MainFormPrj, New Point(10, 10))
    End Function

    ''' <summary>
    ''' Answers the dialog with act, then runs the Texture editor and setter as the PropertyGrid does.
    ''' </summary>
    Private Shared Sub Edit(ByVal el As Object, ByVal act As Action(Of FormSelectTexture))
        ' The answer is registered before EditValue shows the dialog, so act runs on the form once
        ' it opens. Reversing the two lines would leave the dialog unanswered.
        Modal.Answer(Of FormSelectTexture)(act)
        ' el is Object, so texture is reached by late binding. The editor's result is assigned
        ' back through the same property, which is what applies the image.
        el.texture = New Elements.TextureEditor().EditValue(Nothing, Nothing, el.texture)
    End Sub

    Private Shared Function Bmp(ByVal value As String) As Size
        ' Using disposes the image and frees the file, so later tests can copy or delete files in
        ' the folder.
        Using im As Image = Image.FromFile(GdiPath(App.Main.PathConfigure & "\" & value & ".bmp"))
            Return im.Size
        End Using
    End Function

    <Test> Public Sub StaticGetsImage()
        Dim el = Add("Static")
        Dim preview As Image = Nothing
        Edit(el, Sub(f)
                     f.TabControl1.SelectedTab = f.TabPage1
                     f.TreeView1.SelectedNode = Node(f.TreeView1, "ui_hud\ui_hud_shk_health")
                     ' The preview is read before BtnOk closes the form.
                     preview = f.PicPreview.Image
                     f.BtnOk.PerformClick()
                 End Sub)
        Assert.IsTrue(preview IsNot Nothing, "no preview")
        Assert.AreEqual("ui_hud\ui_hud_shk_health", el.texture)
        Assert.AreEqual(Bmp("ui_hud\ui_hud_shk_health"), el.ClassObj.BackgroundImage.Size)
    End Sub

    <Test> Public Sub FrameGetsMultiPartTexture()
        Dim el = Add("Frame")
        el.texture = "none"
        Edit(el, Sub(f)
                     f.TabControl1.SelectedTab = f.TabPage1
                     f.TreeView1.SelectedNode = Node(f.TreeView1, "ui_common\ui_tablist_textbox")
                     f.BtnOk.PerformClick()
                 End Sub)
        Assert.AreEqual("ui_common\ui_tablist_textbox", el.texture)
        ' The background matching the control's size shows that the parts were assembled to fit
        ' the control, not loaded as one bitmap.
        Assert.AreEqual(el.ClassObj.Size, el.ClassObj.BackgroundImage.Size)

        ' The _back part is optional: a group without it is drawn too.
        Dim folder As String = App.Main.PathConfigure & "\ui_common\"
        ' The eight edge and corner parts are copied without _back. Overwrite is set so that
        ' leftovers from an aborted run do not make Copy throw.
        For Each part In {"_lt", "_b", "_rt", "_r", "_l", "_lb", "_t", "_rb"}
            File.Copy(folder & "ui_tablist_textbox" & part & ".bmp", folder & "ui_noback" & part & ".bmp", True)
        Next
        el.texture = "ui_common\ui_noback"
        ' The copies are removed only after the setter has loaded them, so the assertions below
        ' check what was already applied.
        For Each f In Directory.GetFiles(folder, "ui_noback_*")
            File.Delete(f)
        Next
        Assert.AreEqual("ui_common\ui_noback", el.texture)
        Assert.AreEqual(el.ClassObj.Size, el.ClassObj.BackgroundImage.Size, "no _back")
    End Sub

    <Test> Public Sub StaticGetsVideo()
        Dim el = Add("Static")
        Dim name As String = Nothing, shot As Image = Nothing
        Edit(el, Sub(f)
                     f.TabControl1.SelectedTab = f.TabPage2
                     f.TreeView2.SelectedNode = f.TreeView2.Nodes(0).Nodes(0)
                     name = GetDirTextureNode(f.TreeView2.SelectedNode)
                     f.BtnOk.PerformClick()
                     ' ScreenVideo is read after BtnOk, so it holds the value the form had on
                     ' confirming.
                     shot = f.ScreenVideo
                 End Sub)
        Assert.AreEqual(name, el.texture)
        Assert.IsTrue(el.Video, "Video not set")
        ' Is checks reference equality: the background must be the very image the form captured.
        Assert.IsTrue(shot IsNot Nothing AndAlso el.ClassObj.BackgroundImage Is shot, "no video preview")
        ' A control inside a container of a bordered window is taken from where it is on the screen.
        Using host As New Form With {.StartPosition = FormStartPosition.Manual, .Location = New Point(200, 150)}
            Dim box As New Panel With {.Location = New Point(20, 30)}
            Dim pic As New PictureBox With {.Location = New Point(10, 10), .Size = New Size(40, 40), .BackColor = Color.Red}
            box.Controls.Add(pic)
            host.Controls.Add(box)
            host.Show()
            ' Pumping lets the form paint before the screen is captured.
            App.Pump(300)
            Assert.AreEqual(Color.Red.ToArgb(), CType(GetScreenControl(pic), Bitmap).GetPixel(20, 20).ToArgb(), "nested control's shot")
        End Using
    End Sub

    <Test> Public Sub ButtonGetsTexturePerState()
        Dim el = Add("Button")
        Dim g As String = "ui_common\ui_button_ordinary"
        ' Each state gets another state's picture, so the shown one is told apart.
        Edit(el, Sub(f)
                     f.TabControl1.SelectedTab = f.TabPage3
                     ' In each pair, the first character is the state whose button is clicked, and
                     ' the third is the suffix of the picture chosen for it. For example, "e_t"
                     ' gives state e the _t picture.
                     For Each pair In {"d_h", "e_t", "h_d", "t_e"}
                         f.TreeView3.SelectedNode = Node(f.TreeView3, g & "_" & pair(2))
                         ' The button name is built from the state letter, e.g. "d" gives
                         ' BtnStateD.
                         CType(f.TabPage3.Controls("BtnState" & UCase(pair(0))), Button).PerformClick()
                     Next
                     f.BtnOk.PerformClick()
                 End Sub)
        Assert.IsTrue(el.UserTexture, "UserTexture not set")
        Assert.AreEqual("(Расширенный выбор)", el.texture)
        Assert.AreEqual(g & "_t", el.texture_e)
        ' The shown background is state e's picture, which is the _t bitmap.
        Assert.AreEqual(Bmp(g & "_t"), el.ClassObj.BackgroundImage.Size)

        Dim sw As New StringWriter
        Dim writer As New XmlTextWriter(sw)
        Dim script() As Text.StringBuilder = {New Text.StringBuilder, New Text.StringBuilder, New Text.StringBuilder, New Text.StringBuilder}
        ' BuildElement is invoked by name with the element's ClassObj, the XML writer and four
        ' builders. Flush is needed before sw holds the written text.
        App.Call(App.Main, "BuildElement", el.ClassObj, writer, script)
        writer.Flush()
        For Each pair In {"d_h", "e_t", "h_d", "t_e"}
            ' The written values carry the file name without its folder, e.g. texture_d holds
            ' ui_button_ordinary_h.
            Assert.IsTrue(sw.ToString.Contains("<texture_" & pair(0) & ">ui_button_ordinary_" & pair(2) & "</texture_" & pair(0) & ">"), "XML lacks texture_" & pair(0) & ": " & sw.ToString)
        Next

        ' An ordinary choice turns the per-state textures off.
        Edit(el, Sub(f)
                     f.TabControl1.SelectedTab = f.TabPage1
                     f.TreeView1.SelectedNode = Node(f.TreeView1, g)
                     f.BtnOk.PerformClick()
                 End Sub)
        Assert.IsTrue(Not el.UserTexture, "UserTexture still set")
        Assert.AreEqual(g, el.texture)
        ' An ordinary choice of the button group shows its _e bitmap.
        Assert.AreEqual(Bmp(g & "_e"), el.ClassObj.BackgroundImage.Size)
    End Sub

    <Test> Public Sub GroupLackingPartIsRefused()
        Dim el = Add("Frame")
        Dim old As String = el.texture
        Dim img As Image = el.ClassObj.BackgroundImage
        ' The frame is given a button group, which lacks the parts a frame needs. Both answers are
        ' registered before EditValue runs.
        Modal.Answer(Of FormSelectTexture)(Sub(f)
                                                f.TabControl1.SelectedTab = f.TabPage1
                                                f.TreeView1.SelectedNode = Node(f.TreeView1, "ui_common\ui_button_ordinary")
                                                f.BtnOk.PerformClick()
                                            End Sub)
        ' This dismisses the message box the editor shows when it refuses the group.
        Modal.AnswerMessage(DialogResult.OK)
        el.texture = New Elements.TextureEditor().EditValue(Nothing, Nothing, el.texture)
        Assert.IsTrue(Modal.LastMessage.StartsWith("Не найдена текстура ui_common\ui_button_ordinary."), "message: " & Modal.LastMessage)
        Assert.AreEqual(old, el.texture)
        ' Is confirms the old image object was kept, not merely one of equal size.
        Assert.IsTrue(el.ClassObj.BackgroundImage Is img, "image changed")
    End Sub

    <Test> Public Sub NoTextureGivesNone()
        Dim el = Add("Button")
        Edit(el, Sub(f)
                     ' The checkbox alone suffices, with no tab or node selected.
                     f.CHBNoTexture.Checked = True
                     f.BtnOk.PerformClick()
                 End Sub)
        Assert.AreEqual("none", el.texture)
        Assert.IsTrue(el.ClassObj.BackgroundImage Is Nothing, "image kept")
    End Sub

    <Test> Public Sub CancelChangesNothing()
        Dim el = Add("Static")
        Edit(el, Sub(f)
                     f.TabControl1.SelectedTab = f.TabPage1
                     f.TreeView1.SelectedNode = Node(f.TreeView1, "ui_hud\ui_hud_shk_health")
                     f.BtnCancel.PerformClick()
                 End Sub)
        ' Cancel leaves the default "none" in place even though a node was selected.
        Assert.AreEqual("none", el.texture)
        Assert.IsTrue(el.ClassObj.BackgroundImage Is Nothing, "image set")
    End Sub
End Class
