Public Class FormSelectSound
    Public SelectedValue As String
    Private SelectedValueOld As String
    Dim OffsetX, OffsetY As Integer

    Private Sub FormSelectSound_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        OffsetX = Cursor.Position.X - Me.Location.X
        OffsetY = Cursor.Position.Y - Me.Location.Y
    End Sub

    Private Sub FormSelectSound_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        MoveObject(e, OffsetX, OffsetY, sender)
    End Sub

    Private Sub FormSelectSound_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' SoundListEditor hands over the value being edited, SoundClick's or SoundEnter's.
        If SelectedValue Is Nothing Then SelectedValue = "none"
        SelectedValueOld = SelectedValue

        ' The game names a sound by its path below the sounds folder without extension, as
        ' "interface\click".
        Dim folder As String = (FormMain.PathConfigure & "\sounds").Replace("/", "\")
        Dim names As New List(Of String)
        If IO.Directory.Exists(folder) Then
            For Each file As String In IO.Directory.GetFiles(folder, "*", IO.SearchOption.AllDirectories)
                Dim name As String = file.Replace("/", "\").Substring(folder.Length + 1)
                name = name.Substring(0, name.Length - IO.Path.GetExtension(name).Length)
                If Not names.Contains(name) Then names.Add(name)
            Next
        End If
        names.Sort()
        ListBox1.Items.Clear()
        ListBox1.Items.Add("none")
        ListBox1.Items.AddRange(names.ToArray)
        ListBox1.SelectedItem = SelectedValueOld
    End Sub

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        If ListBox1.SelectedItem IsNot Nothing Then SelectedValue = ListBox1.SelectedItem
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        SelectedValue = SelectedValueOld
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
