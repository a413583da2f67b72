Public NotInheritable Class AboutBox1
    Dim OffsetX, OffsetY As Integer

    Private Sub AboutBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        OffsetX = Cursor.Position.X - Me.Location.X
        OffsetY = Cursor.Position.Y - Me.Location.Y
    End Sub

    Private Sub AboutBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        MoveObject(e, OffsetX, OffsetY, sender)
    End Sub

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The program's own assembly: My.Application.Info describes the entry assembly, which is
        ' not the program when it is hosted by another one (a test runner).
        Dim Info As New ApplicationServices.AssemblyInfo(Reflection.Assembly.GetExecutingAssembly())
        Dim ApplicationTitle As String
        If Info.Title <> "" Then
            ApplicationTitle = Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(Info.AssemblyName)
        End If
        ' The form has no title bar, so its caption is shown by LabelTitle.
        Me.Text = String.Format("О программе {0}", ApplicationTitle)
        Me.LabelTitle.Text = Me.Text
        Me.LabelProductName.Text = Info.ProductName
        Me.LabelVersion.Text = String.Format("Версия {0}", Info.Version.ToString)
        Me.LabelCopyright.Text = Info.Copyright
        Me.LabelCompanyName.Text = Info.CompanyName
        Me.TextBoxDescription.Text = Info.Description
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
