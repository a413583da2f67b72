''' <summary>
''' Works as a drop-down list built from a PictureBox. A scrollable panel placed 20 pixels down
''' holds one label per item, and the control's height switches between 20 (collapsed) and 120
''' (open) to hide or show it. Clicking the top strip opens or closes the list. Clicking a label
''' stores its text, repaints the strip and collapses the list. Losing focus also collapses it, and
''' Resize keeps the panel as wide as the control.
''' </summary>
Public Class UserComboBox
    Inherits PictureBox
    Private _Panel As Panel
    Private SelectedText As String
    Public Sub New()
        BackgroundImageLayout = ImageLayout.None
        MyClass.Size = New Size(100, 20)
        BackColor = Color.Transparent
        Dim P As New Panel
        P.BackColor = Color.Transparent
        P.BackgroundImageLayout = ImageLayout.Stretch
        P.BackgroundImage = My.Resources.combo_back
        P.AutoScroll = True
        P.Location = New Point(0, 20)
        ' A height of 100 below the 20-pixel strip adds up to the 120 that the click handler uses
        ' as the open height.
        P.Size = New Size(Me.Width, 100)
        
        Controls.Add(P)
        _Panel = P
    End Sub
    Public Sub AddItems(ByVal str() As String)
        ' ToArray takes a copy first, because disposing a control removes it from its parent's
        ' Controls while the loop walks them.
        For Each old As Control In _Panel.Controls.Cast(Of Control)().ToArray()
            old.Dispose()
        Next
        _Panel.Controls.Clear()
        Dim Index As Integer
        For Each s As String In str
            Dim lbl As New Label
            lbl.ForeColor = Color.White
            ' Index starts at 0, so each label sits 20 pixels below the one before: the third item
            ' is at y 40.
            lbl.Location = New Point(1, 20 * Index)
            lbl.Text = s
            AddHandler lbl.MouseClick, AddressOf Me.lbl_MouseClick
            AddHandler lbl.MouseEnter, AddressOf Me.lbl_MouseEnter
            AddHandler lbl.MouseLeave, AddressOf Me.lbl_MouseLeave
            
            _Panel.Controls.Add(lbl)
            Index += 1
        Next
    End Sub
    Private Sub lbl_MouseClick(ByVal sender As Object, ByVal e As EventArgs)
        ' sender is typed Object and read late-bound, which needs Option Strict Off.
        SelectedText = sender.Text
        Invalidate()
        Height = 20
    End Sub
    Private Sub lbl_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        sender.BackColor = Color.Gray
    End Sub
    Private Sub lbl_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        sender.BackColor = Color.Transparent
    End Sub
    
    Private Sub me_MouseClick(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseClick
        ' Only an exact height of 120 collapses the list; any other height, for example 50 after a
        ' resize, opens it to 120.
        Height = IIf(Height = 120, 20, 120)
        
    End Sub
    Private Sub me_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' Setting Size in the constructor raises Resize before _Panel is assigned, so the Nothing
        ' check is needed.
        If Not _Panel Is Nothing Then _Panel.Width = Width
    End Sub

    Private Sub me_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.LostFocus
        Height = 20
    End Sub
    Private Sub me_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        ' The first label's font is used, so nothing is drawn until AddItems has added at least
        ' one label.
        If _Panel.Controls.Count > 0 Then
            e.Graphics.DrawString(SelectedText, _Panel.Controls(0).Font, Brushes.White, 3, 2)
        End If
    End Sub
End Class
