''' <summary>
''' Makes elements selectable and movable with the mouse inside their owner. A left press selects
''' the element, dragging moves it, and dragging its lower right corner resizes it while its
''' Sizable is True. A right press makes it FormMain.MouseRightClickedElement for the context
''' menus. A click on a Static while an element type is chosen adds that element inside it.
''' </summary>
Public Class Moving
    ''' <summary>
    ''' Side of the square in the lower right corner that resizes instead of moving.
    ''' </summary>
    Private Const Grip As Integer = 8
    Private StartPoint As Point
    Private Resizing As Boolean
    Private Adding As Boolean

    ''' <summary>
    ''' owner is the control the elements move in: their Location is relative to it.
    ''' </summary>
    Public Sub New(ByVal owner As Control)
    End Sub

    Public Sub add(ByVal element As Control)
        AddHandler element.MouseDown, AddressOf Element_MouseDown
        AddHandler element.MouseMove, AddressOf Element_MouseMove
        AddHandler element.MouseUp, AddressOf Element_MouseUp
    End Sub

    Private Function InGrip(ByVal element As Control, ByVal e As MouseEventArgs) As Boolean
        Return element.Tag.Sizable AndAlso e.X >= element.Width - Grip AndAlso e.Y >= element.Height - Grip
    End Function

    Private Sub Element_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim element As Control = sender
        If e.Button = MouseButtons.Right Then
            FormMain.MouseRightClickedElement = element
            Exit Sub
        End If
        If e.Button <> MouseButtons.Left Then Exit Sub
        Adding = TypeOf element.Tag Is Elements.SStatic AndAlso FormMain.ElementsPanel.SelectedNode IsNot Nothing AndAlso FormMain.ElementsPanel.SelectedNode.Text <> "Указатель"
        If Adding Then Exit Sub
        FormMain.DrawSelectionElement(element)
        StartPoint = e.Location
        Resizing = InGrip(element, e)
    End Sub

    Private Sub Element_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim element As Control = sender
        If e.Button <> MouseButtons.Left OrElse Adding Then
            element.Cursor = If(InGrip(element, e), Cursors.SizeNWSE, Cursors.Default)
            Exit Sub
        End If
        If e.Location = StartPoint Then Exit Sub
        If Resizing Then
            ' Through the element's size property, which rebuilds its texture at the new size.
            element.Tag.size = New Size(Math.Max(e.X, Grip), Math.Max(e.Y, Grip))
        Else
            element.Location = New Point(element.Left + e.X - StartPoint.X, element.Top + e.Y - StartPoint.Y)
        End If
        FormMain.ProjectSaved = False
    End Sub

    Private Sub Element_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        If Adding Then FormMain.AddChosenElement(sender, e.Location)
        Adding = False
        Resizing = False
    End Sub
End Class
