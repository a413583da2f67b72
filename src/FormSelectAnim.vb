''' <summary>
''' Lets the user pick a light animation for the element selected in FormMain's property grid, and
''' previews it. Load reads the element's animation name and four flags into the checklist, then
''' draws three bitmaps: the element's background as a texture, that texture with the text, and the
''' text alone. Choosing a node or changing a tick replaces the single LightAnim in lAnim, attached
''' to whichever transparent control shows the current combination. OK writes the flags back to the
''' element, Cancel restores the name read at load, and both end the dialog through DialogResult.
''' </summary>
Public Class FormSelectAnim
    'Переменная содержащая координаты указателя при перемещении формы
    Private OffsetX As Integer
    Private OffsetY As Integer
    Public SelectedValue As String
    ''' <summary>
    ''' Name read at load, put back by Cancel.
    ''' </summary>
    Public SelectedValueOld As String
    Private FullBM As Bitmap
    ''' <summary>
    ''' Element background scaled to TranspControl1; FullBM is this plus the text, TextBM the text
    ''' alone and stays Nothing when the element has no text.
    ''' </summary>
    Private TextureBM As Bitmap
    Private TextBM As Bitmap
    ''' <summary>
    ''' The one running preview; it is disposed before each replacement and on OK or Cancel.
    ''' </summary>
    Private lAnim As LightAnim

    'перемещение формы за указатель
    Private Sub FormSelectAnim_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown
        ' Keeps the gap between the cursor and the form's corner, so each later move can preserve
        ' it.
        OffsetX = MousePosition.X - Me.Location.X
        OffsetY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub FormSelectAnim_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Functions.MoveObject(e, OffsetX, OffsetY, sender)
    End Sub

    ''' <summary>
    ''' Lays TranspControl2 and PicTexture on TranspControl1's rectangle and nests PicText in it, so
    ''' the layered previews line up.
    ''' </summary>
    Public Sub Run()
        TranspControl2.Location = TranspControl1.Location
        TranspControl2.Size = TranspControl1.Size
        PicTexture.Location = TranspControl1.Location
        PicTexture.Size = TranspControl1.Size
        PicText.Parent = TranspControl1
    End Sub

    Private Sub FormSelectAnim_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The flags stay locked until AfterSelect enables them.
        If AnimList.SelectedNode Is Nothing Then CheckedListBox1.Enabled = False
        Dim LightBM As Bitmap
        Dim FinalBM As Bitmap
        Dim ChKLogic() As Boolean
        Dim gr1 As Graphics
        Dim gr2 As Graphics
        Dim I As Integer
        Dim GrText As Graphics
        Dim TextLabel As Label
        Dim SelObj As Object

        SelObj = FormMain.PropertyGrid1.SelectedObject
        SelectedValue = SelObj.light_anim
        SelectedValueOld = SelectedValue

        If SelectedValue = "none" Then
            CHBNoAnim.Checked = True
        Else
            CHBNoAnim.Checked = False
        End If
        ' Index order is alpha, texture, text, cyclic; the OK handler and the preview switch read
        ' the checklist by the same indexes.
        ReDim ChKLogic(3)
        ChKLogic(0) = SelObj.la_alpha
        ChKLogic(1) = SelObj.la_texture
        ChKLogic(2) = SelObj.la_text
        ChKLogic(3) = SelObj.la_cyclic

        For I = 0 To ChKLogic.Length - 1
            CheckedListBox1.SetItemChecked(I, ChKLogic(I))
        Next
        TranspControl2.Hide()


        LightBM = New Bitmap(TranspControl1.Width, TranspControl1.Height)
        FinalBM = New Bitmap(TranspControl1.Width, TranspControl1.Height)
        gr2 = Graphics.FromImage(FinalBM)
        gr2.DrawImage(SelObj.ClassObj.BackgroundImage, New Rectangle(0, 0, TranspControl1.Size.Width, TranspControl1.Size.Height))
        ' Same bitmap object as FinalBM, not a copy.
        TextureBM = FinalBM
        PicTexture.BackgroundImage = TextureBM
        gr1 = Graphics.FromImage(LightBM)
        gr1.DrawImage(TextureBM, New Rectangle(0, 0, TranspControl1.Size.Width, TranspControl1.Size.Height))
        ' The composite puts the text at 11,11 over the texture, while TextBM holds it at 0,0 to
        ' fit its own label-sized bitmap.
        If SelObj.text <> "" Then
            TextLabel = SelObj.ClassObj.Controls(0)
            TextBM = New Bitmap(TextLabel.Width, TextLabel.Height)
            GrText = Graphics.FromImage(TextBM)
            gr1.DrawString(TextLabel.Text, TextLabel.Font, Brushes.LightGreen, 11, 11)
            GrText.DrawString(TextLabel.Text, TextLabel.Font, Brushes.LightGreen, 0, 0)
            TranspControl3.Size = TextBM.Size
            TranspControl3.BackImage = TextBM
            PicText.Size = TextBM.Size
            PicText.BackgroundImage = TextBM
        End If
        FullBM = LightBM
        TranspControl1.BackImage = FullBM
        gr1.Dispose()
        gr2.Dispose()
        ' GrText is assigned only when the element has text.
        If GrText IsNot Nothing Then GrText.Dispose()

        SelObj = Nothing
        PicText.Location = New Point(0, 0)
    End Sub

    Private Sub AnimList_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles AnimList.AfterSelect
        If (CheckedListBox1.Enabled = False) Then CheckedListBox1.Enabled = True
        ' Disposes the old preview first so that only one animation runs; a new node always
        ' previews on TranspControl1 with the alpha flag.
        If Not lAnim Is Nothing Then lAnim.Disp()
        lAnim = New LightAnim(e.Node.Text, TranspControl1, CheckedListBox1.GetItemChecked(0))
        SelectedValue = e.Node.Text
    End Sub

    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged
        Dim Itms As CheckedListBox.ObjectCollection
        Dim I As Integer
        Dim Pred As Integer
        Dim Nex As Integer
        Dim AnimName As String
        Itms = CheckedListBox1.Items
        AnimName = AnimList.SelectedNode.Text
        PicTexture.Hide()
        PicText.Hide()
        For I = 0 To Itms.Count - 1
            ' For la_texture (Pred 0, Nex 1) and for la_text (Pred 1, Nex 0) the pair checked is
            ' the same one: the texture item, then the text item just after it.
            If CStr(Itms(I)) = "la_texture" Or CStr(Itms(I)) = "la_text" Then
                If CStr(Itms(I)) = "la_texture" Then
                    Nex = 1
                    Pred = 0
                Else
                    Pred = 1
                    Nex = 0
                End If


                ' Both ticked: the whole composite animates on TranspControl1.
                If CheckedListBox1.GetItemChecked(I - Pred) = True AndAlso CheckedListBox1.GetItemChecked(I + Nex) = True Then
                    If Not lAnim Is Nothing Then lAnim.Disp()
                    lAnim = New LightAnim(AnimList.SelectedNode.Text, TranspControl1, CheckedListBox1.GetItemChecked(0))
                    TranspControl1.BackImage = FullBM
                    TranspControl1.Show()
                    TranspControl3.Hide()
                ElseIf CheckedListBox1.GetItemChecked(I - Pred) = False AndAlso CheckedListBox1.GetItemChecked(I + Nex) = True Then
                    If Not lAnim Is Nothing Then lAnim.Disp()
                    TranspControl3.BackImage = TextBM
                    PicTexture.Show()
                    TranspControl3.Parent = PicTexture
                    TranspControl3.Show()
                    TranspControl1.Hide()
                    lAnim = New LightAnim(AnimList.SelectedNode.Text, TranspControl3, CheckedListBox1.GetItemChecked(0))
                ElseIf CheckedListBox1.GetItemChecked(I - Pred) = True AndAlso CheckedListBox1.GetItemChecked(I + Nex) = False Then

                    If Not lAnim Is Nothing Then lAnim.Disp()
                    TranspControl3.Hide()
                    PicText.Show()
                    TranspControl1.BackImage = TextureBM
                    TranspControl1.Show()
                    lAnim = New LightAnim(AnimList.SelectedNode.Text, TranspControl1, CheckedListBox1.GetItemChecked(0))
                End If
            End If

        Next

    End Sub

    Private Sub CheckedListBox1_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs) Handles CheckedListBox1.ItemCheck
        ' A tick on the item already selected changes no selection, and the new check is in
        ' place only after this event, so the preview is redrawn afterwards.
        If AnimList.SelectedNode IsNot Nothing Then BeginInvoke(New EventHandler(AddressOf CheckedListBox1_SelectedIndexChanged), sender, EventArgs.Empty)
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Not lAnim Is Nothing Then lAnim.Disp()
        ' The no-animation box overrides any node chosen.
        If CHBNoAnim.Checked = True Then SelectedValue = "none"
        ' The editor returns only the name, so the flags go to the element here.
        With FormMain.PropertyGrid1.SelectedObject
            ' Writes the flags back in the order Load read them: alpha, texture, text, cyclic.
            .la_alpha = CheckedListBox1.GetItemChecked(0) : .la_texture = CheckedListBox1.GetItemChecked(1)
            .la_text = CheckedListBox1.GetItemChecked(2) : .la_cyclic = CheckedListBox1.GetItemChecked(3)
        End With
        ' Setting DialogResult ends ShowDialog; after Hide, Mono leaves FormMain disabled.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Not lAnim Is Nothing Then lAnim.Disp()
        ' Drops any node chosen in this session.
        SelectedValue = SelectedValueOld
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        ' Closes without restoring SelectedValue or writing flags; a modal form closed this way
        ' returns Cancel.
        Me.Close()
    End Sub
End Class
