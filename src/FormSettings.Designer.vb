<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSettings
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.TBResPath = New System.Windows.Forms.TextBox
        Me.BtnBrowse = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.TBName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.CBType = New System.Windows.Forms.ComboBox
        Me.UserProgressBar1 = New UserProgressBar
        Me.BtnCreate = New System.Windows.Forms.Button
        Me.BtnClose = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        CType(Me.UserProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Папка ресурсов игры:"
        '
        'TBResPath
        '
        Me.TBResPath.BackColor = System.Drawing.SystemColors.Desktop
        Me.TBResPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBResPath.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TBResPath.Location = New System.Drawing.Point(15, 30)
        Me.TBResPath.Name = "TBResPath"
        Me.TBResPath.Size = New System.Drawing.Size(280, 21)
        Me.TBResPath.TabIndex = 1
        '
        'BtnBrowse
        '
        Me.BtnBrowse.BackColor = System.Drawing.Color.Transparent
        Me.BtnBrowse.BackgroundImage = My.Resources.Resources.img_btn_ordynary_0
        Me.BtnBrowse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BtnBrowse.ForeColor = System.Drawing.Color.White
        Me.BtnBrowse.Location = New System.Drawing.Point(301, 28)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(40, 25)
        Me.BtnBrowse.TabIndex = 2
        Me.BtnBrowse.Tag = "ProgramBtn"
        Me.BtnBrowse.Text = "..."
        Me.BtnBrowse.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Yellow
        Me.Label2.Location = New System.Drawing.Point(12, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Имя новой конфигурации:"
        '
        'TBName
        '
        Me.TBName.BackColor = System.Drawing.SystemColors.Desktop
        Me.TBName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TBName.Location = New System.Drawing.Point(15, 80)
        Me.TBName.Name = "TBName"
        Me.TBName.Size = New System.Drawing.Size(170, 21)
        Me.TBName.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Yellow
        Me.Label3.Location = New System.Drawing.Point(198, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Версия игры:"
        '
        'CBType
        '
        Me.CBType.BackColor = System.Drawing.SystemColors.Desktop
        Me.CBType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBType.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CBType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CBType.FormattingEnabled = True
        Me.CBType.Items.AddRange(New Object() {"SHOC", "CS", "COP"})
        Me.CBType.Location = New System.Drawing.Point(201, 80)
        Me.CBType.Name = "CBType"
        Me.CBType.Size = New System.Drawing.Size(140, 21)
        Me.CBType.TabIndex = 6
        '
        'UserProgressBar1
        '
        Me.UserProgressBar1.BackColor = System.Drawing.Color.Black
        Me.UserProgressBar1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UserProgressBar1.CurrentValue = CType(0, UInteger)
        Me.UserProgressBar1.FillColor = System.Drawing.Color.Green
        Me.UserProgressBar1.FillStyle = UserProgressBar.FillStyleEnum.Texture
        Me.UserProgressBar1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.UserProgressBar1.ForeColor = System.Drawing.Color.White
        Me.UserProgressBar1.Location = New System.Drawing.Point(15, 115)
        Me.UserProgressBar1.Maximum = CType(100, UInteger)
        Me.UserProgressBar1.Minimum = CType(0, UInteger)
        Me.UserProgressBar1.Name = "UserProgressBar1"
        Me.UserProgressBar1.ProgressOrientation = UserProgressBar.OrientationEnum.Horisontal
        Me.UserProgressBar1.ProgressTexture = Global.WindowsApplication1.My.Resources.Resources.ui_sega_healph_progress
        Me.UserProgressBar1.Size = New System.Drawing.Size(326, 16)
        Me.UserProgressBar1.TabIndex = 7
        Me.UserProgressBar1.TabStop = False
        Me.UserProgressBar1.WrittenText = UserProgressBar.WTenum.PercentageWithSumbol
        '
        'BtnCreate
        '
        Me.BtnCreate.BackColor = System.Drawing.Color.Transparent
        Me.BtnCreate.BackgroundImage = My.Resources.Resources.img_btn_ordynary_0
        Me.BtnCreate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnCreate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnCreate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BtnCreate.ForeColor = System.Drawing.Color.White
        Me.BtnCreate.Location = New System.Drawing.Point(169, 145)
        Me.BtnCreate.Name = "BtnCreate"
        Me.BtnCreate.Size = New System.Drawing.Size(83, 25)
        Me.BtnCreate.TabIndex = 8
        Me.BtnCreate.Tag = "ProgramBtn"
        Me.BtnCreate.Text = "Создать"
        Me.BtnCreate.UseVisualStyleBackColor = False
        '
        'BtnClose
        '
        Me.BtnClose.BackColor = System.Drawing.Color.Transparent
        Me.BtnClose.BackgroundImage = My.Resources.Resources.img_btn_ordynary_0
        Me.BtnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BtnClose.ForeColor = System.Drawing.Color.White
        Me.BtnClose.Location = New System.Drawing.Point(258, 145)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(83, 25)
        Me.BtnClose.TabIndex = 9
        Me.BtnClose.Tag = "ProgramBtn"
        Me.BtnClose.Text = "Закрыть"
        Me.BtnClose.UseVisualStyleBackColor = False
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "Папка с ресурсами игры (config, textures, sounds)"
        Me.FolderBrowserDialog1.ShowNewFolderButton = False
        '
        'FormSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.InfoForm
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(356, 185)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnCreate)
        Me.Controls.Add(Me.UserProgressBar1)
        Me.Controls.Add(Me.CBType)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TBName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.TBResPath)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Настройки"
        CType(Me.UserProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TBResPath As System.Windows.Forms.TextBox
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TBName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CBType As System.Windows.Forms.ComboBox
    Friend WithEvents UserProgressBar1 As UserProgressBar
    Friend WithEvents BtnCreate As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
