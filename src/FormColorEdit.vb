''' <summary>
''' Edits the text color of the object selected in FormMain's property grid, as a single "R,G,B"
''' value or as four such colors joined by semicolons. Load parses the current TextColor into the
''' text boxes and picture boxes. The four pick buttons change the picture boxes through
''' SelectColor. OK rebuilds SelectedValue from the picture box colors alone, so the text boxes only
''' show values. Cancel restores the value read at load, and dragging the borderless area moves the
''' form through MoveObject.
''' </summary>
Public Class FormColorEdit
    Public SelectedValue, SelectedValueOld As String
    Dim OffsetX, OffsetY As Integer

    Private Sub FormColorEdit_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ' Stores the cursor's distance from the form's corner so MouseMove can keep that same grip
        ' point while dragging.
        OffsetX = Cursor.Position.X - Me.Location.X
        OffsetY = Cursor.Position.Y - Me.Location.Y
    End Sub

    Private Sub FormColorEdit_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        MoveObject(e, OffsetX, OffsetY, sender)
    End Sub

    Private Sub FormColorEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim PropObject = FormMain.PropertyGrid1.SelectedObject
        CBAddSetingsColor.Enabled = Not (PropObject.ClassName = "SList")

        SelectedValue = PropObject.TextColor
        SelectedValueOld = SelectedValue
        ' "10,20,30" splits into one item, but the four-color string OK writes ends with ";", so
        ' it splits into five with an empty last item. Only indices 0 to 3 are read.
        Dim MSplit() As String = SelectedValue.Split(";")
        If MSplit.Length > 1 Then
            CBAddSetingsColor.Checked = True
            GroupBox1.Enabled = True
            With MSplit(0).Split(",")
                TBAddColor1.Text = MSplit(0)
                ' The split parts are strings passed as integers through implicit conversion, so a
                ' part like " 20" from SelectColor's text still converts.
                PicAddColor1.BackColor = Color.FromArgb(255, .ElementAt(0), .ElementAt(1), .ElementAt(2))
                ' The first extra color also seeds the single color, so unchecking the box keeps a
                ' sensible value.
                TBColor.Text = MSplit(0)
                PicColor.BackColor = PicAddColor1.BackColor
            End With
            With MSplit(1).Split(",")
                TBAddColor2.Text = MSplit(1)
                PicAddColor2.BackColor = Color.FromArgb(255, .ElementAt(0), .ElementAt(1), .ElementAt(2))
            End With
            With MSplit(2).Split(",")
                TBAddColor3.Text = MSplit(2)
                PicAddColor3.BackColor = Color.FromArgb(255, .ElementAt(0), .ElementAt(1), .ElementAt(2))
            End With
            With MSplit(3).Split(",")
                TBAddColor4.Text = MSplit(3)
                PicAddColor4.BackColor = Color.FromArgb(255, .ElementAt(0), .ElementAt(1), .ElementAt(2))
            End With
        Else
            CBAddSetingsColor.Checked = False
            GroupBox1.Enabled = False
            Dim c As Color
            TBColor.Text = MSplit(0)
            With MSplit(0).Split(",")
                ' In single-color mode the one color is copied to all four extra swatches, so
                ' checking the box later starts from it.
                c = Color.FromArgb(255, .ElementAt(0), .ElementAt(1), .ElementAt(2))
                PicColor.BackColor = c
                PicAddColor1.BackColor = c
                PicAddColor2.BackColor = c
                PicAddColor3.BackColor = c
                PicAddColor4.BackColor = c
            End With
            TBAddColor4.Text = ""
            TBAddColor3.Text = ""
            TBAddColor2.Text = ""
            TBAddColor1.Text = ""
        End If
        Dim m As String = FormMain.PropertyGrid1.SelectedObject.ClassName
        ' Mid is 1-based, so this drops the first character: "SList" becomes "List". A length past
        ' the end just returns the rest. This block overrides the Enabled value set from "SList"
        ' earlier.
        m = Mid(m, 2, m.Length)
        Select Case m
            Case "ComboBox", "List", "Static"
                ' Unchecking raises CheckedChanged, which also disables GroupBox1.
                CBAddSetingsColor.Checked = False
                CBAddSetingsColor.Enabled = False
            Case Else
                CBAddSetingsColor.Enabled = True
        End Select
    End Sub

    Private Sub BtnColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnColor.Click
        SelectColor(PicColor, TBColor)
    End Sub

    Private Sub BtnAddColor1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddColor1.Click
        SelectColor(PicAddColor1, TBAddColor1)
    End Sub

    Private Sub BtnAddColor2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddColor2.Click
        SelectColor(PicAddColor2, TBAddColor2)
    End Sub

    Private Sub BtnAddColor3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddColor3.Click
        SelectColor(PicAddColor3, TBAddColor3)
    End Sub

    Private Sub BtnAddColor4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddColor4.Click
        SelectColor(PicAddColor4, TBAddColor4)
    End Sub

    Private Sub CBAddSetingsColor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBAddSetingsColor.CheckedChanged
        GroupBox1.Enabled = CBAddSetingsColor.Checked
    End Sub

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        If CBAddSetingsColor.Checked Then
            ' Built from swatch colors, not text boxes, with a trailing ";" that Load tolerates
            ' when splitting.
            SelectedValue = PicAddColor1.BackColor.R & "," & PicAddColor1.BackColor.G & "," _
                & PicAddColor1.BackColor.B & ";" & PicAddColor2.BackColor.R & "," & PicAddColor2.BackColor.G & "," _
                            & PicAddColor2.BackColor.B & ";" & PicAddColor3.BackColor.R & "," & PicAddColor3.BackColor.G & "," _
                            & PicAddColor3.BackColor.B & ";" & PicAddColor4.BackColor.R & "," & PicAddColor4.BackColor.G & "," _
                            & PicAddColor4.BackColor.B & ";"
        Else
            SelectedValue = PicColor.BackColor.R & "," & PicColor.BackColor.G & "," & PicColor.BackColor.B
        End If
        ' Setting DialogResult ends ShowDialog; after Hide, Mono leaves FormMain disabled.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Restores the loaded value so anything reading SelectedValue after a cancel sees no
        ' change.
        SelectedValue = SelectedValueOld
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub SelectColor(ByVal pic As PictureBox, ByVal textbox As TextBox)
        ' A new dialog each time, so it does not open on the swatch's current color. Cancelling
        ' leaves both controls unchanged.
        Dim SColor As New ColorDialog
        If SColor.ShowDialog = Windows.Forms.DialogResult.OK Then
            pic.BackColor = SColor.Color
            ' Writes "R, G, B" with spaces, while OK writes without them. Load accepts either
            ' form.
            textbox.Text = SColor.Color.R & ", " & SColor.Color.G & ", " & SColor.Color.B
        End If
    End Sub

End Class
