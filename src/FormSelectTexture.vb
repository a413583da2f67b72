Public Class FormSelectTexture
    Public SelectedValue As String
    Public SelectedValueOld As String
    ' Кадр выбранного видео: превью видео-статика.
    Public ScreenVideo As Image
    Private IsButton As Boolean
    Private Player As PlayVideo
    Dim OffsetX, OffsetY As Integer

    Private Sub FormSelectTexture_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        OffsetX = Cursor.Position.X - Me.Location.X
        OffsetY = Cursor.Position.Y - Me.Location.Y
    End Sub

    Private Sub FormSelectTexture_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        MoveObject(e, OffsetX, OffsetY, sender)
    End Sub

    Private Sub FormSelectTexture_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim PropObject = FormMain.PropertyGrid1.SelectedObject
        SelectedValue = PropObject.texture
        SelectedValueOld = SelectedValue
        CHBNoTexture.Checked = False
        ' CloseProject empties the trees, so they are read again from the new configuration.
        If TreeView1.Nodes.Count = 0 Then FillImages(TreeView1)
        If TreeView2.Nodes.Count = 0 Then FillVideos()
        If TreeView3.Nodes.Count = 0 Then FillImages(TreeView3)

        ' Video only for a Static, textures per state only for a button.
        If PropObject.ClassName = "SStatic" Then
            If Not TabControl1.TabPages.Contains(TabPage2) Then TabControl1.TabPages.Add(TabPage2)
        Else
            TabControl1.TabPages.Remove(TabPage2)
        End If
        IsButton = (PropObject.ClassName = "SButton" Or PropObject.ClassName = "STabButton")
        If IsButton Then
            If Not TabControl1.TabPages.Contains(TabPage3) Then TabControl1.TabPages.Add(TabPage3)
            TBStateD.Text = PropObject.texture_d
            TBStateE.Text = PropObject.texture_e
            TBStateH.Text = PropObject.texture_h
            TBStateT.Text = PropObject.texture_t
        Else
            TabControl1.TabPages.Remove(TabPage3)
        End If
    End Sub

    ''' <summary>
    ''' Folder → group of textures sharing the name up to the last "_" → texture (file name
    ''' without .bmp), so GetDirTextureNode gives "folder\group" or "folder\texture".
    ''' </summary>
    Private Sub FillImages(ByVal tree As TreeView)
        Dim dirs() As String = IO.Directory.GetDirectories(FormMain.PathConfigure)
        Array.Sort(dirs)
        For Each d As String In dirs
            Dim files() As String = IO.Directory.GetFiles(d, "*.bmp")
            If files.Length = 0 Then Continue For
            Array.Sort(files)
            Dim folder As TreeNode = tree.Nodes.Add(New IO.DirectoryInfo(d).Name)
            For Each file As String In files
                Dim name As String = IO.Path.GetFileNameWithoutExtension(file)
                Dim group As String = If(name.Contains("_"), name.Substring(0, name.LastIndexOf("_")), name)
                Dim groupNode As TreeNode = folder.Nodes(group)
                If groupNode Is Nothing Then groupNode = folder.Nodes.Add(group, group)
                groupNode.Nodes.Add(name)
            Next
        Next
    End Sub

    ' Folder → video name without extension; the node keeps the file path in Tag.
    Private Sub FillVideos()
        Dim dirs() As String = IO.Directory.GetDirectories(FormMain.PathConfigure)
        Array.Sort(dirs)
        For Each d As String In dirs
            Dim files As New List(Of String)(IO.Directory.GetFiles(d, "*.ogm"))
            files.AddRange(IO.Directory.GetFiles(d, "*.seq"))
            If files.Count = 0 Then Continue For
            files.Sort()
            Dim folder As TreeNode = TreeView2.Nodes.Add(New IO.DirectoryInfo(d).Name)
            For Each file As String In files
                folder.Nodes.Add(IO.Path.GetFileNameWithoutExtension(file)).Tag = file
            Next
        Next
    End Sub

    Private Sub TreeImages_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect, TreeView3.AfterSelect
        Dim node As TreeNode = e.Node
        If node.Level = 0 Then Exit Sub
        ' A group is shown by its first part.
        If node.Level = 1 Then node = node.Nodes(0)
        PicPreview.Image = Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & GetDirTextureNode(node) & ".bmp"))
    End Sub

    Private Sub TreeView2_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView2.AfterSelect
        If e.Node.Level = 0 Then Exit Sub
        StopVideo()
        PicPreview.Image = Nothing
        Player = New PlayVideo(e.Node.Tag, PicPreview)
    End Sub

    ' The texture chosen in TreeView3 goes to the state of the pressed button (BtnStateD → TBStateD).
    Private Sub BtnState_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnStateD.Click, BtnStateE.Click, BtnStateH.Click, BtnStateT.Click
        If TreeView3.SelectedNode Is Nothing OrElse TreeView3.SelectedNode.Level <> 2 Then Exit Sub
        TabPage3.Controls("TB" & Mid(sender.Name, 4)).Text = GetDirTextureNode(TreeView3.SelectedNode)
    End Sub

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        Dim PropObject = FormMain.PropertyGrid1.SelectedObject
        ' Nothing chosen keeps the current value and its kind.
        Dim UserTexture As Boolean = IsButton AndAlso PropObject.UserTexture
        If CHBNoTexture.Checked Then
            SelectedValue = "none"
            UserTexture = False
        ElseIf TabControl1.SelectedTab Is TabPage1 Then
            If TreeView1.SelectedNode IsNot Nothing AndAlso TreeView1.SelectedNode.Level > 0 Then
                SelectedValue = GetDirTextureNode(TreeView1.SelectedNode)
                UserTexture = False
            End If
        ElseIf TabControl1.SelectedTab Is TabPage2 Then
            If TreeView2.SelectedNode IsNot Nothing AndAlso TreeView2.SelectedNode.Level > 0 Then
                SelectedValue = GetDirTextureNode(TreeView2.SelectedNode)
                ScreenVideo = GetScreenControl(PicPreview)
            End If
        Else
            If TBStateD.Text = "" Or TBStateE.Text = "" Or TBStateH.Text = "" Or TBStateT.Text = "" Then
                MsgBox("Выберите текстуру для каждого состояния кнопки (d, e, h, t).", MsgBoxStyle.Information)
                Exit Sub
            End If
            PropObject.texture_d = TBStateD.Text
            PropObject.texture_e = TBStateE.Text
            PropObject.texture_h = TBStateH.Text
            PropObject.texture_t = TBStateT.Text
            ' With UserTexture the texture setter shows texture_e and ignores this value.
            SelectedValue = "(Расширенный выбор)"
            UserTexture = True
        End If
        If IsButton Then PropObject.UserTexture = UserTexture
        StopVideo()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        SelectedValue = SelectedValueOld
        StopVideo()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub StopVideo()
        If Player Is Nothing Then Exit Sub
        Player.Disp()
        Player = Nothing
    End Sub
End Class
