<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormColorEdit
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
        Me.components = New System.ComponentModel.Container
        Me.CBAddSetingsColor = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TBColor = New System.Windows.Forms.TextBox
        Me.PicColor = New System.Windows.Forms.PictureBox
        Me.BtnColor = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BtnAddColor4 = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.PicAddColor4 = New System.Windows.Forms.PictureBox
        Me.TBAddColor4 = New System.Windows.Forms.TextBox
        Me.BtnAddColor3 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.PicAddColor3 = New System.Windows.Forms.PictureBox
        Me.TBAddColor3 = New System.Windows.Forms.TextBox
        Me.BtnAddColor2 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.PicAddColor2 = New System.Windows.Forms.PictureBox
        Me.TBAddColor2 = New System.Windows.Forms.TextBox
        Me.BtnAddColor1 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.PicAddColor1 = New System.Windows.Forms.PictureBox
        Me.TBAddColor1 = New System.Windows.Forms.TextBox
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.BtnOk = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PicColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PicAddColor4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicAddColor3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicAddColor2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicAddColor1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CBAddSetingsColor
        '
        Me.CBAddSetingsColor.AutoSize = True
        Me.CBAddSetingsColor.Location = New System.Drawing.Point(24, 32)
        Me.CBAddSetingsColor.Name = "CBAddSetingsColor"
        Me.CBAddSetingsColor.Size = New System.Drawing.Size(156, 17)
        Me.CBAddSetingsColor.TabIndex = 0
        Me.CBAddSetingsColor.Text = "Расшир. настройки цвета"
        Me.ToolTip1.SetToolTip(Me.CBAddSetingsColor, "Позволяет настроить разные цвета текста для " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "состояний элемента.")
        Me.CBAddSetingsColor.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(21, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Цвет текста:"
        '
        'TBColor
        '
        Me.TBColor.BackColor = System.Drawing.SystemColors.Desktop
        Me.TBColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBColor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TBColor.Location = New System.Drawing.Point(131, 6)
        Me.TBColor.Name = "TBColor"
        Me.TBColor.ReadOnly = True
        Me.TBColor.Size = New System.Drawing.Size(100, 21)
        Me.TBColor.TabIndex = 2
        '
        'PicColor
        '
        Me.PicColor.Location = New System.Drawing.Point(95, 6)
        Me.PicColor.Name = "PicColor"
        Me.PicColor.Size = New System.Drawing.Size(30, 20)
        Me.PicColor.TabIndex = 3
        Me.PicColor.TabStop = False
        '
        'BtnColor
        '
        Me.BtnColor.BackColor = System.Drawing.Color.Transparent
        Me.BtnColor.BackgroundImage = My.Resources.Resources.img_btn_ordynary_0
        Me.BtnColor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnColor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BtnColor.ForeColor = System.Drawing.Color.White
        Me.BtnColor.Location = New System.Drawing.Point(237, 3)
        Me.BtnColor.Name = "BtnColor"
        Me.BtnColor.Size = New System.Drawing.Size(83, 25)
        Me.BtnColor.TabIndex = 4
        Me.BtnColor.Tag = "ProgramBtn"
        Me.BtnColor.Text = "Выбрать"
        Me.BtnColor.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.BtnAddColor4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.PicAddColor4)
        Me.GroupBox1.Controls.Add(Me.TBAddColor4)
        Me.GroupBox1.Controls.Add(Me.BtnAddColor3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.PicAddColor3)
        Me.GroupBox1.Controls.Add(Me.TBAddColor3)
        Me.GroupBox1.Controls.Add(Me.BtnAddColor2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.PicAddColor2)
        Me.GroupBox1.Controls.Add(Me.TBAddColor2)
        Me.GroupBox1.Controls.Add(Me.BtnAddColor1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.PicAddColor1)
        Me.GroupBox1.Controls.Add(Me.TBAddColor1)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(15, 55)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(309, 100)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Расширенные настройки цвета"
        '
        'BtnAddColor4
        '
        Me.BtnAddColor4.BackColor = System.Drawing.Color.Transparent
        Me.BtnAddColor4.BackgroundImage = My.Resources.Resources.img_btn_ordynary_0
        Me.BtnAddColor4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnAddColor4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnAddColor4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BtnAddColor4.ForeColor = System.Drawing.Color.White
        Me.BtnAddColor4.Location = New System.Drawing.Point(222, 71)
        Me.BtnAddColor4.Name = "BtnAddColor4"
        Me.BtnAddColor4.Size = New System.Drawing.Size(83, 23)
        Me.BtnAddColor4.TabIndex = 21
        Me.BtnAddColor4.Tag = "ProgramBtn"
        Me.BtnAddColor4.Text = "Выбрать"
        Me.BtnAddColor4.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Yellow
        Me.Label5.Location = New System.Drawing.Point(6, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Disabled:"
        Me.ToolTip1.SetToolTip(Me.Label5, "Определяет цвет текста, когда элемент находится" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "в состоянии ""отключен"".")
        '
        'PicAddColor4
        '
        Me.PicAddColor4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PicAddColor4.Location = New System.Drawing.Point(80, 73)
        Me.PicAddColor4.Name = "PicAddColor4"
        Me.PicAddColor4.Size = New System.Drawing.Size(30, 20)
        Me.PicAddColor4.TabIndex = 20
        Me.PicAddColor4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicAddColor4, "Определяет цвет текста, когда элемент находится" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "в состоянии ""отключен""." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'TBAddColor4
        '
        Me.TBAddColor4.BackColor = System.Drawing.SystemColors.Desktop
        Me.TBAddColor4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBAddColor4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TBAddColor4.Location = New System.Drawing.Point(116, 73)
        Me.TBAddColor4.Name = "TBAddColor4"
        Me.TBAddColor4.ReadOnly = True
        Me.TBAddColor4.Size = New System.Drawing.Size(100, 21)
        Me.TBAddColor4.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.TBAddColor4, "Определяет цвет текста, когда элемент находится" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "в состоянии ""отключен""." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'BtnAddColor3
        '
        Me.BtnAddColor3.BackColor = System.Drawing.Color.Transparent
        Me.BtnAddColor3.BackgroundImage = My.Resources.Resources.img_btn_ordynary_0
        Me.BtnAddColor3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnAddColor3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnAddColor3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BtnAddColor3.ForeColor = System.Drawing.Color.White
        Me.BtnAddColor3.Location = New System.Drawing.Point(222, 50)
        Me.BtnAddColor3.Name = "BtnAddColor3"
        Me.BtnAddColor3.Size = New System.Drawing.Size(83, 23)
        Me.BtnAddColor3.TabIndex = 17
        Me.BtnAddColor3.Tag = "ProgramBtn"
        Me.BtnAddColor3.Text = "Выбрать"
        Me.BtnAddColor3.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Yellow
        Me.Label4.Location = New System.Drawing.Point(6, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "MouseClick:"
        Me.ToolTip1.SetToolTip(Me.Label4, "Определяет цвет текста при нажатии на элемент.")
        '
        'PicAddColor3
        '
        Me.PicAddColor3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PicAddColor3.Location = New System.Drawing.Point(80, 53)
        Me.PicAddColor3.Name = "PicAddColor3"
        Me.PicAddColor3.Size = New System.Drawing.Size(30, 20)
        Me.PicAddColor3.TabIndex = 16
        Me.PicAddColor3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicAddColor3, "Определяет цвет текста при нажатии на элемент." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'TBAddColor3
        '
        Me.TBAddColor3.BackColor = System.Drawing.SystemColors.Desktop
        Me.TBAddColor3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBAddColor3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TBAddColor3.Location = New System.Drawing.Point(116, 53)
        Me.TBAddColor3.Name = "TBAddColor3"
        Me.TBAddColor3.ReadOnly = True
        Me.TBAddColor3.Size = New System.Drawing.Size(100, 21)
        Me.TBAddColor3.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.TBAddColor3, "Определяет цвет текста при нажатии на элемент." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'BtnAddColor2
        '
        Me.BtnAddColor2.BackColor = System.Drawing.Color.Transparent
        Me.BtnAddColor2.BackgroundImage = My.Resources.Resources.img_btn_ordynary_0
        Me.BtnAddColor2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnAddColor2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnAddColor2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BtnAddColor2.ForeColor = System.Drawing.Color.White
        Me.BtnAddColor2.Location = New System.Drawing.Point(222, 30)
        Me.BtnAddColor2.Name = "BtnAddColor2"
        Me.BtnAddColor2.Size = New System.Drawing.Size(83, 23)
        Me.BtnAddColor2.TabIndex = 13
        Me.BtnAddColor2.Tag = "ProgramBtn"
        Me.BtnAddColor2.Text = "Выбрать"
        Me.BtnAddColor2.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Yellow
        Me.Label3.Location = New System.Drawing.Point(6, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "MouseEnter:"
        Me.ToolTip1.SetToolTip(Me.Label3, "Определяет цвет текста, когда курсор наведен на" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "элемент.")
        '
        'PicAddColor2
        '
        Me.PicAddColor2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PicAddColor2.Location = New System.Drawing.Point(80, 33)
        Me.PicAddColor2.Name = "PicAddColor2"
        Me.PicAddColor2.Size = New System.Drawing.Size(30, 20)
        Me.PicAddColor2.TabIndex = 12
        Me.PicAddColor2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicAddColor2, "Определяет цвет текста, когда курсор наведен на" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "элемент.")
        '
        'TBAddColor2
        '
        Me.TBAddColor2.BackColor = System.Drawing.SystemColors.Desktop
        Me.TBAddColor2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBAddColor2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TBAddColor2.Location = New System.Drawing.Point(116, 33)
        Me.TBAddColor2.Name = "TBAddColor2"
        Me.TBAddColor2.ReadOnly = True
        Me.TBAddColor2.Size = New System.Drawing.Size(100, 21)
        Me.TBAddColor2.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.TBAddColor2, "Определяет цвет текста, когда курсор наведен на " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "элемент.")
        '
        'BtnAddColor1
        '
        Me.BtnAddColor1.BackColor = System.Drawing.Color.Transparent
        Me.BtnAddColor1.BackgroundImage = My.Resources.Resources.img_btn_ordynary_0
        Me.BtnAddColor1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnAddColor1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnAddColor1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BtnAddColor1.ForeColor = System.Drawing.Color.White
        Me.BtnAddColor1.Location = New System.Drawing.Point(222, 10)
        Me.BtnAddColor1.Name = "BtnAddColor1"
        Me.BtnAddColor1.Size = New System.Drawing.Size(83, 23)
        Me.BtnAddColor1.TabIndex = 9
        Me.BtnAddColor1.Tag = "ProgramBtn"
        Me.BtnAddColor1.Text = "Выбрать"
        Me.BtnAddColor1.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Yellow
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Idle"
        Me.ToolTip1.SetToolTip(Me.Label2, "Определяет стандартный цвет текста.")
        '
        'PicAddColor1
        '
        Me.PicAddColor1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PicAddColor1.Location = New System.Drawing.Point(80, 13)
        Me.PicAddColor1.Name = "PicAddColor1"
        Me.PicAddColor1.Size = New System.Drawing.Size(30, 20)
        Me.PicAddColor1.TabIndex = 8
        Me.PicAddColor1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicAddColor1, "Определяет стандартный цвет текста.")
        '
        'TBAddColor1
        '
        Me.TBAddColor1.BackColor = System.Drawing.SystemColors.Desktop
        Me.TBAddColor1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBAddColor1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TBAddColor1.Location = New System.Drawing.Point(116, 13)
        Me.TBAddColor1.Name = "TBAddColor1"
        Me.TBAddColor1.ReadOnly = True
        Me.TBAddColor1.Size = New System.Drawing.Size(100, 21)
        Me.TBAddColor1.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.TBAddColor1, "Определяет стандартный цвет текста.")
        '
        'BtnCancel
        '
        Me.BtnCancel.BackColor = System.Drawing.Color.Transparent
        Me.BtnCancel.BackgroundImage = My.Resources.Resources.img_btn_ordynary_0
        Me.BtnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BtnCancel.ForeColor = System.Drawing.Color.White
        Me.BtnCancel.Location = New System.Drawing.Point(243, 161)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(83, 25)
        Me.BtnCancel.TabIndex = 6
        Me.BtnCancel.Tag = "ProgramBtn"
        Me.BtnCancel.Text = "Отмена"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'BtnOk
        '
        Me.BtnOk.BackColor = System.Drawing.Color.Transparent
        Me.BtnOk.BackgroundImage = My.Resources.Resources.img_btn_ordynary_0
        Me.BtnOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnOk.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BtnOk.ForeColor = System.Drawing.Color.White
        Me.BtnOk.Location = New System.Drawing.Point(154, 161)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(83, 25)
        Me.BtnOk.TabIndex = 7
        Me.BtnOk.Tag = "ProgramBtn"
        Me.BtnOk.Text = "Ок"
        Me.BtnOk.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.BackColor = System.Drawing.Color.Black
        Me.ToolTip1.ForeColor = System.Drawing.Color.Yellow
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ShowAlways = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Подсказка"
        '
        'FormColorEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.InfoForm
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(338, 203)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnColor)
        Me.Controls.Add(Me.PicColor)
        Me.Controls.Add(Me.TBColor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CBAddSetingsColor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormColorEdit"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormColorEdit"
        CType(Me.PicColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PicAddColor4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicAddColor3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicAddColor2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicAddColor1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CBAddSetingsColor As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TBColor As System.Windows.Forms.TextBox
    Friend WithEvents PicColor As System.Windows.Forms.PictureBox
    Friend WithEvents BtnColor As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnAddColor4 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PicAddColor4 As System.Windows.Forms.PictureBox
    Friend WithEvents TBAddColor4 As System.Windows.Forms.TextBox
    Friend WithEvents BtnAddColor3 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PicAddColor3 As System.Windows.Forms.PictureBox
    Friend WithEvents TBAddColor3 As System.Windows.Forms.TextBox
    Friend WithEvents BtnAddColor2 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PicAddColor2 As System.Windows.Forms.PictureBox
    Friend WithEvents TBAddColor2 As System.Windows.Forms.TextBox
    Friend WithEvents BtnAddColor1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PicAddColor1 As System.Windows.Forms.PictureBox
    Friend WithEvents TBAddColor1 As System.Windows.Forms.TextBox
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
