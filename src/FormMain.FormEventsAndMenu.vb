' Wires the main form's startup, closing and caption events, its main menu and two right-click
' menus to project and element routines. When the form is first shown, it checks for a default
' configuration folder for each of three names and builds any missing one from default resources,
' with the form disabled and a progress panel shown. Closing the form, creating a project and
' opening a project all call CloseProject first and continue only when it returns True.
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "Form"
    Private Sub FormMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        PlaySoundStream("gauss_draw")
        ' Each name is checked on its own, so only configurations whose folder is absent get
        ' rebuilt, and nothing is created once all three exist.
        Dim str() As String = {"SHOC", "CS", "COP"}
        For Each conf As String In str
            Dim pathconfig As String = MePath("data\configurations\")
            If IO.Directory.Exists(pathconfig & conf) = False Then
                ' The form stays disabled until CreateConfig returns, which blocks menu actions
                ' while a configuration is being built.
                Me.Enabled = False
                PanelProgress.Show()
                LabelProgress.Text = "Создание стандартной конфигурации: " & conf
                ' The progress bar is passed in so CreateConfig can report its progress on this
                ' form's panel.
                FormSettings.CreateConfig(MePath("data\default_res\" & conf), conf, conf, UserProgressBar1)
                PanelProgress.Hide()
                Me.Enabled = True
            End If
        Next
    End Sub
    Private Sub FormMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Setting e.Cancel keeps the window open when CloseProject declines, and hotkeys are
        ' unregistered only when the close goes ahead.
        If Not CloseProject() Then
            e.Cancel = True
        Else
            UnRegHotKeys()
        End If
    End Sub
    Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()
    End Sub
    Private Sub FormMain_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        ' The caption is drawn by UpForm's Paint handler, so a change to Text must invalidate
        ' UpForm before the new title appears.
        UpForm.Invalidate()
    End Sub
    Private Sub UpForm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles UpForm.Paint
        DrawCaptionStringOfForm(e.Graphics, Text)
    End Sub
    Private Sub BrowserElements_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles BrowserElements.AfterSelect
        SelectElementByName(e.Node.Text)
    End Sub
#End Region
#Region "MainMenu"
    Private Sub СоздатьПроектTSMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles СоздатьПроектTSMenuItem.Click
        If CloseProject() Then
            FormNewProj.ShowDialog()
        End If
    End Sub
    Private Sub СохранитьПроэктКакTSMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles СохранитьПроэктКакTSMenuItem.Click
        SaveAsDialog(True)
    End Sub
    Private Sub СохранитьПроектTSMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles СохранитьПроектTSMenuItem.Click
        ' An existing project file is overwritten directly, while a new or deleted project falls
        ' through to the dialog.
        If IO.File.Exists(NowProjectPath) Then
            SaveAs(NowProjectPath)
        Else
            SaveAsDialog(False)
        End If
    End Sub
    Private Sub ОткрытьПроектTSMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ОткрытьПроектTSMenuItem.Click
        If CloseProject() Then
            LoadProject()
        End If
    End Sub
    Private Sub ЗакрытьПроектTSMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ЗакрытьПроектToolStripMenuItem.Click
        CloseProject()
    End Sub
    Private Sub ВыходTSMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ВыходTSMenuItem.Click
        Application.Exit()
    End Sub
    Private Sub ПостроитьTSMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ПостроитьTSMenuItem.Click
        BuildProj()
    End Sub
    Private Sub НастройкиToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles НастройкиToolStripMenuItem.Click
        FormSettings.ShowDialog()
    End Sub
    Private Sub ИнструкцияToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ИнструкцияToolStripMenuItem.Click
        System.Diagnostics.Process.Start(MePath("data\help.txt"))
    End Sub
    Private Sub ОПрограммеToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ОПрограммеToolStripMenuItem.Click
        AboutBox1.ShowDialog()
    End Sub
#End Region
#Region "Right Click ElemPanel"
    ''' <summary>
    ''' Both menu items route to the same delete routine.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click, ToolStripRemoveRad.Click
        DeleteElement()
    End Sub
#End Region
#Region "Right Click TeBasPanel"
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ' Pos sums the widths of the tab buttons already in the right-clicked panel, so the new
        ' button lands just after them. For example, buttons 80 and 95 wide place it at x = 175,
        ' and an empty panel places it at 0.
        Dim Pos As Integer
        For Each ctrl As Control In MouseRightClickedElement.Controls
            If TypeOf ctrl.Tag Is Elements.STabButton Then
                Pos += ctrl.Width
            End If
        Next
        AddElement("TabButton", MouseRightClickedElement, New Point(Pos, 0), False, Nothing)
    End Sub
#End Region

End Class
