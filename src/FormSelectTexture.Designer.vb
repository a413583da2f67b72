<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSelectTexture
    Inherits System.Windows.Forms.Form

    'Форма (Form) переопределяет метод Dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TreeView2 = New System.Windows.Forms.TreeView
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TreeView3 = New System.Windows.Forms.TreeView
        Me.BtnStateD = New System.Windows.Forms.Button
        Me.TBStateD = New System.Windows.Forms.TextBox
        Me.BtnStateE = New System.Windows.Forms.Button
        Me.TBStateE = New System.Windows.Forms.TextBox
        Me.BtnStateH = New System.Windows.Forms.Button
        Me.TBStateH = New System.Windows.Forms.TextBox
        Me.BtnStateT = New System.Windows.Forms.Button
        Me.TBStateT = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PicPreview = New System.Windows.Forms.PictureBox
        Me.CHBNoTexture = New System.Windows.Forms.CheckBox
        Me.BtnOk = New System.Windows.Forms.Button
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.PicPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(330, 340)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Black
        Me.TabPage1.Controls.Add(Me.TreeView1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(322, 314)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Изображения"
        '
        'TreeView1
        '
        Me.TreeView1.BackColor = System.Drawing.Color.Black
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.TreeView1.HideSelection = False
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Black
        Me.TabPage2.Controls.Add(Me.TreeView2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(322, 314)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Видео"
        '
        'TreeView2
        '
        Me.TreeView2.BackColor = System.Drawing.Color.Black
        Me.TreeView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.TreeView2.HideSelection = False
        Me.TreeView2.Name = "TreeView2"
        Me.TreeView2.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Black
        Me.TabPage3.Controls.Add(Me.TreeView3)
        Me.TabPage3.Controls.Add(Me.BtnStateD)
        Me.TabPage3.Controls.Add(Me.TBStateD)
        Me.TabPage3.Controls.Add(Me.BtnStateE)
        Me.TabPage3.Controls.Add(Me.TBStateE)
        Me.TabPage3.Controls.Add(Me.BtnStateH)
        Me.TabPage3.Controls.Add(Me.TBStateH)
        Me.TabPage3.Controls.Add(Me.BtnStateT)
        Me.TabPage3.Controls.Add(Me.TBStateT)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(322, 314)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Расширенный выбор"
        '
        'TreeView3
        '
        Me.TreeView3.BackColor = System.Drawing.Color.Black
        Me.TreeView3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.TreeView3.HideSelection = False
        Me.TreeView3.Location = New System.Drawing.Point(3, 3)
        Me.TreeView3.Name = "TreeView3"
        Me.TreeView3.Size = New System.Drawing.Size(316, 176)
        Me.TreeView3.TabIndex = 0
        '
        'BtnStateD
        '
        Me.BtnStateD.BackColor = System.Drawing.Color.Transparent
        Me.BtnStateD.BackgroundImage = My.Resources.Resources.img_btn_ordynary_0
        Me.BtnStateD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnStateD.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnStateD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BtnStateD.ForeColor = System.Drawing.Color.White
        Me.BtnStateD.Location = New System.Drawing.Point(3, 185)
        Me.BtnStateD.Name = "BtnStateD"
        Me.BtnStateD.Size = New System.Drawing.Size(83, 25)
        Me.BtnStateD.TabIndex = 1
        Me.BtnStateD.Tag = "ProgramBtn"
        Me.BtnStateD.Text = "d"
        Me.BtnStateD.UseVisualStyleBackColor = False
        '
        'TBStateD
        '
        Me.TBStateD.BackColor = System.Drawing.SystemColors.Desktop
        Me.TBStateD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBStateD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TBStateD.Location = New System.Drawing.Point(92, 187)
        Me.TBStateD.Name = "TBStateD"
        Me.TBStateD.ReadOnly = True
        Me.TBStateD.Size = New System.Drawing.Size(227, 21)
        Me.TBStateD.TabIndex = 2
        '
        'BtnStateE
        '
        Me.BtnStateE.BackColor = System.Drawing.Color.Transparent
        Me.BtnStateE.BackgroundImage = My.Resources.Resources.img_btn_ordynary_0
        Me.BtnStateE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnStateE.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnStateE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BtnStateE.ForeColor = System.Drawing.Color.White
        Me.BtnStateE.Location = New System.Drawing.Point(3, 216)
        Me.BtnStateE.Name = "BtnStateE"
        Me.BtnStateE.Size = New System.Drawing.Size(83, 25)
        Me.BtnStateE.TabIndex = 3
        Me.BtnStateE.Tag = "ProgramBtn"
        Me.BtnStateE.Text = "e"
        Me.BtnStateE.UseVisualStyleBackColor = False
        '
        'TBStateE
        '
        Me.TBStateE.BackColor = System.Drawing.SystemColors.Desktop
        Me.TBStateE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBStateE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TBStateE.Location = New System.Drawing.Point(92, 218)
        Me.TBStateE.Name = "TBStateE"
        Me.TBStateE.ReadOnly = True
        Me.TBStateE.Size = New System.Drawing.Size(227, 21)
        Me.TBStateE.TabIndex = 4
        '
        'BtnStateH
        '
        Me.BtnStateH.BackColor = System.Drawing.Color.Transparent
        Me.BtnStateH.BackgroundImage = My.Resources.Resources.img_btn_ordynary_0
        Me.BtnStateH.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnStateH.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnStateH.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BtnStateH.ForeColor = System.Drawing.Color.White
        Me.BtnStateH.Location = New System.Drawing.Point(3, 247)
        Me.BtnStateH.Name = "BtnStateH"
        Me.BtnStateH.Size = New System.Drawing.Size(83, 25)
        Me.BtnStateH.TabIndex = 5
        Me.BtnStateH.Tag = "ProgramBtn"
        Me.BtnStateH.Text = "h"
        Me.BtnStateH.UseVisualStyleBackColor = False
        '
        'TBStateH
        '
        Me.TBStateH.BackColor = System.Drawing.SystemColors.Desktop
        Me.TBStateH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBStateH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TBStateH.Location = New System.Drawing.Point(92, 249)
        Me.TBStateH.Name = "TBStateH"
        Me.TBStateH.ReadOnly = True
        Me.TBStateH.Size = New System.Drawing.Size(227, 21)
        Me.TBStateH.TabIndex = 6
        '
        'BtnStateT
        '
        Me.BtnStateT.BackColor = System.Drawing.Color.Transparent
        Me.BtnStateT.BackgroundImage = My.Resources.Resources.img_btn_ordynary_0
        Me.BtnStateT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnStateT.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnStateT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BtnStateT.ForeColor = System.Drawing.Color.White
        Me.BtnStateT.Location = New System.Drawing.Point(3, 278)
        Me.BtnStateT.Name = "BtnStateT"
        Me.BtnStateT.Size = New System.Drawing.Size(83, 25)
        Me.BtnStateT.TabIndex = 7
        Me.BtnStateT.Tag = "ProgramBtn"
        Me.BtnStateT.Text = "t"
        Me.BtnStateT.UseVisualStyleBackColor = False
        '
        'TBStateT
        '
        Me.TBStateT.BackColor = System.Drawing.SystemColors.Desktop
        Me.TBStateT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBStateT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TBStateT.Location = New System.Drawing.Point(92, 280)
        Me.TBStateT.Name = "TBStateT"
        Me.TBStateT.ReadOnly = True
        Me.TBStateT.Size = New System.Drawing.Size(227, 21)
        Me.TBStateT.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(352, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Предпросмотр:"
        '
        'PicPreview
        '
        Me.PicPreview.BackColor = System.Drawing.Color.Black
        Me.PicPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicPreview.Location = New System.Drawing.Point(355, 34)
        Me.PicPreview.Name = "PicPreview"
        Me.PicPreview.Size = New System.Drawing.Size(233, 233)
        Me.PicPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicPreview.TabIndex = 2
        Me.PicPreview.TabStop = False
        '
        'CHBNoTexture
        '
        Me.CHBNoTexture.AutoSize = True
        Me.CHBNoTexture.BackColor = System.Drawing.Color.Transparent
        Me.CHBNoTexture.Location = New System.Drawing.Point(375, 285)
        Me.CHBNoTexture.Name = "CHBNoTexture"
        Me.CHBNoTexture.Size = New System.Drawing.Size(91, 17)
        Me.CHBNoTexture.TabIndex = 3
        Me.CHBNoTexture.Text = "Без текстуры"
        Me.CHBNoTexture.UseVisualStyleBackColor = False
        '
        'BtnOk
        '
        Me.BtnOk.BackColor = System.Drawing.Color.Transparent
        Me.BtnOk.BackgroundImage = My.Resources.Resources.img_btn_ordynary_0
        Me.BtnOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnOk.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BtnOk.ForeColor = System.Drawing.Color.White
        Me.BtnOk.Location = New System.Drawing.Point(416, 363)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(83, 25)
        Me.BtnOk.TabIndex = 4
        Me.BtnOk.Tag = "ProgramBtn"
        Me.BtnOk.Text = "Ок"
        Me.BtnOk.UseVisualStyleBackColor = False
        '
        'BtnCancel
        '
        Me.BtnCancel.BackColor = System.Drawing.Color.Transparent
        Me.BtnCancel.BackgroundImage = My.Resources.Resources.img_btn_ordynary_0
        Me.BtnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BtnCancel.ForeColor = System.Drawing.Color.White
        Me.BtnCancel.Location = New System.Drawing.Point(505, 363)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(83, 25)
        Me.BtnCancel.TabIndex = 5
        Me.BtnCancel.Tag = "ProgramBtn"
        Me.BtnCancel.Text = "Отмена"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'FormSelectTexture
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.InfoForm
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.CHBNoTexture)
        Me.Controls.Add(Me.PicPreview)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSelectTexture"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormSelectTexture"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.PicPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TreeView2 As System.Windows.Forms.TreeView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TreeView3 As System.Windows.Forms.TreeView
    Friend WithEvents BtnStateD As System.Windows.Forms.Button
    Friend WithEvents TBStateD As System.Windows.Forms.TextBox
    Friend WithEvents BtnStateE As System.Windows.Forms.Button
    Friend WithEvents TBStateE As System.Windows.Forms.TextBox
    Friend WithEvents BtnStateH As System.Windows.Forms.Button
    Friend WithEvents TBStateH As System.Windows.Forms.TextBox
    Friend WithEvents BtnStateT As System.Windows.Forms.Button
    Friend WithEvents TBStateT As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PicPreview As System.Windows.Forms.PictureBox
    Friend WithEvents CHBNoTexture As System.Windows.Forms.CheckBox
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
