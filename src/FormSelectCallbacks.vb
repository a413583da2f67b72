Public Class FormSelectCallbacks
    Public SelectedValue As String
    Private SelectedValueOld As String
    Dim OffsetX, OffsetY As Integer

    Private Sub FormSelectCallbacks_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        OffsetX = Cursor.Position.X - Me.Location.X
        OffsetY = Cursor.Position.Y - Me.Location.Y
    End Sub

    Private Sub FormSelectCallbacks_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        MoveObject(e, OffsetX, OffsetY, sender)
    End Sub

    ''' <summary>
    ''' Ticks the selected element's callbacks, held as "[A,B]" or "[]". LoadSettings has filled
    ''' the list with the edition's callbacks.
    ''' </summary>
    Private Sub FormSelectCallbacks_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SelectedValueOld = FormMain.PropertyGrid1.SelectedObject.callbacks
        SelectedValue = SelectedValueOld
        Dim ticked() As String = SelectedValueOld.Trim("["c, "]"c).Split(","c)
        For i As Integer = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemChecked(i, ticked.Contains(CStr(CheckedListBox1.Items(i))))
        Next
    End Sub

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        SelectedValue = "[" & String.Join(",", CheckedListBox1.CheckedItems.Cast(Of String)().ToArray) & "]"
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        SelectedValue = SelectedValueOld
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
