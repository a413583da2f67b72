Public Class FormNewProj
    Dim OffsetX, OffsetY As Integer

    Private Sub FormNewProj_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        OffsetX = Cursor.Position.X - Me.Location.X
        OffsetY = Cursor.Position.Y - Me.Location.Y
    End Sub

    Private Sub FormNewProj_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        MoveObject(e, OffsetX, OffsetY, sender)
    End Sub

    Private Sub FormNewProj_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TBName.Text = ""
        If CBType.SelectedIndex < 0 Then CBType.SelectedIndex = 0
        ' Listed again on every opening: configurations may have been created meanwhile.
        ListConfigs()
    End Sub

    Private Sub CBType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBType.SelectedIndexChanged
        ListConfigs()
    End Sub

    ''' <summary>
    ''' Lists the configurations of the chosen edition: the folders of data\configurations whose
    ''' type.txt names it. The default one, named as the edition, is preselected.
    ''' </summary>
    Private Sub ListConfigs()
        CBConfig.Items.Clear()
        If IO.Directory.Exists(MePath("data\configurations")) Then
            For Each folder As String In IO.Directory.GetDirectories(MePath("data\configurations"))
                If IO.File.Exists(folder & "\type.txt") AndAlso IO.File.ReadAllText(folder & "\type.txt").Trim = CBType.Text Then
                    CBConfig.Items.Add(IO.Path.GetFileName(folder))
                End If
            Next
        End If
        If CBConfig.Items.Contains(CBType.Text) Then
            CBConfig.SelectedItem = CBType.Text
        ElseIf CBConfig.Items.Count > 0 Then
            CBConfig.SelectedIndex = 0
        End If
    End Sub

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        Dim name As String = TBName.Text.Trim
        If name = "" Then
            MsgBox("Введите имя проекта.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If CBConfig.SelectedIndex < 0 Then
            MsgBox("Нет конфигурации для игры " & CBType.Text & ". Создайте её: Инструменты > Настройки.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        FormMain.PathConfigure = MePath("data\configurations\" & CBConfig.Text)
        ' Game id 1, 2, 3 as GameidToStr reads it: the order of CBType's items.
        FormMain.CreateNewProject(name, CBType.SelectedIndex + 1)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
