' Slider built from picture boxes, with a child thumb that the left mouse button drags
' horizontally, kept within the parent's width. Minimum and Maximum recompute _Step. Nothing here
' maps the thumb position to a value.
Imports System.Windows.Forms
Public Class TrackBar
    Inherits PictureBox
    Public Polzunok As PictureBox
    Dim grabOffset As Integer


    Dim min As Integer
    Dim max As Integer
    Private CheckPoints As New ArrayList
    Public _Step As Single
    Sub New()
        Me.BackgroundImageLayout = ImageLayout.Stretch
        ' The thumb image path depends on whether FormMain.ProjectType is "COP", and
        ' Image.FromFile throws if that bitmap is missing under PathConfigure.
        Polzunok = New PictureBox With {.BackColor = Color.Transparent, _
                            .Size = New Size(24, 17), _
                            .Location = New Point(0, 0), .BackgroundImage = Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & IIf(FormMain.ProjectType = "COP", "ui_actor_hint_wnd\ui_inGame2_opt_slider_box", "ui_common\ui_slider_button") & "_e.bmp"))}
        Me.Controls.Add(Polzunok)
        Me.Size = New Size(100, 21)
        Me.MaximumSize = New Size(5000, 23)
        Me.BackColor = Color.Transparent
        Me.ForeColor = Color.FromArgb(255, 215, 195, 170)
        Me.BackgroundImageLayout = ImageLayout.Stretch
        min = 0
        max = 10
        CalculateParams()

        AddHandler Polzunok.MouseDown, AddressOf Polzunok_MouseDown
        AddHandler Polzunok.MouseMove, AddressOf Polzunok_MouseMove

    End Sub
    Public Property Minimum() As Integer
        Get
            Return min
        End Get
        Set(ByVal value As Integer)
            min = value
            CalculateParams()
        End Set
    End Property
    Public Property Maximum() As Integer
        Get
            Return max
        End Get
        Set(ByVal value As Integer)
            max = value
            CalculateParams()
        End Set
    End Property
    Private Sub CalculateParams()
        ' _Step ignores Minimum: Maximum 10 gives 0.1, and Maximum 0 gives infinity rather than an
        ' error, since / divides as floating point.
        _Step = 1 / (Maximum)

    End Sub
    Private Sub Polzunok_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Records where inside the thumb the press landed, so dragging keeps that point under the
        ' cursor.
        grabOffset = e.X
    End Sub
    Private Sub Polzunok_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' e.X is relative to the thumb. With Left 30, grab offset 5 and e.X 12, the new Left is
        ' 37, applied only if the thumb stays between 0 and the parent's width.
        If e.Button = Windows.Forms.MouseButtons.Left And (sender.Left + e.X - grabOffset) >= (0) And (sender.Left + sender.Width + e.X - grabOffset <= sender.Parent.Width) Then
            sender.Left = sender.Left + e.X - grabOffset
        End If
    End Sub

    Private Sub TrackBar_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        CalculateParams()
    End Sub
End Class
