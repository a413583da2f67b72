''' <summary>
''' Transparent picture box with a stretched background that hosts a label at (2,5) and two 11×11 up
''' and down picture boxes as child controls. It starts at 55×23 and its height is capped at 23
''' pixels. Only the label has a position, no click handlers are attached, and the IsFloat_ flag is
''' only set to False here.
''' </summary>
Public Class SpinNum
    Inherits PictureBox
    Private IsFloat_ As Boolean
    Public LabelOnSpin As Windows.Forms.Label = New System.Windows.Forms.Label() With {.AutoSize = True, .AutoEllipsis = False, .BackColor = Color.Transparent, .ForeColor = Color.FromArgb(255, 215, 195, 170), .Location = New Point(2, 5)}
    Public UpButton As New PictureBox With {.BackColor = Color.Transparent, .Size = New Size(11, 11)}
    Public DownButton As New PictureBox With {.BackColor = Color.Transparent, .Size = New Size(11, 11)}
    Public Sub New()
        Me.Controls.Add(LabelOnSpin)
        Me.Controls.Add(UpButton)
        Me.Controls.Add(DownButton)
        IsFloat_ = False
        Me.Size = New Size(55, 23)
        Me.MaximumSize = New Size(5000, 23)
        Me.BackColor = Color.Transparent
        Me.ForeColor = Color.FromArgb(255, 215, 195, 170)
        Me.BackgroundImageLayout = ImageLayout.Stretch
    End Sub
End Class
