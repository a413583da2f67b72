<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSelectAnim
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSelectAnim))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("asus_logo_01")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ui_btn_hint")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ui_too_slow_blinking")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ui_pda_contacts")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ui_mp_minimap_af_enemy")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ui_mp_minimap_af_friend")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ui_mp_minimap_af_neutral")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("tutor_rad_sign_clr")
        Me.CHBNoAnim = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.AnimList = New System.Windows.Forms.TreeView()
        Me.PicTexture = New System.Windows.Forms.PictureBox()
        Me.PicText = New System.Windows.Forms.PictureBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TranspControl3 = New WindowsApplication1.TranspControl.TranspControl()
        Me.TranspControl2 = New WindowsApplication1.TranspControl.TranspControl()
        Me.TranspControl1 = New WindowsApplication1.TranspControl.TranspControl()
        DirectCast(Me.PicTexture, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.PicText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CHBNoAnim
        '
        Me.CHBNoAnim.AutoSize = True
        Me.CHBNoAnim.Location = New System.Drawing.Point(21, 193)
        Me.CHBNoAnim.Name = "CHBNoAnim"
        Me.CHBNoAnim.Size = New System.Drawing.Size(94, 17)
        Me.CHBNoAnim.TabIndex = 9
        Me.CHBNoAnim.Text = "Без анимации"
        Me.CHBNoAnim.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(366, 187)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 8
        Me.Button2.Tag = "ProgramBtn"
        Me.Button2.Text = "Отмена"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(285, 187)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 7
        Me.Button1.Tag = "ProgramBtn"
        Me.Button1.Text = "&Ок"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.BackColor = System.Drawing.Color.Black
        Me.CheckedListBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CheckedListBox1.ForeColor = System.Drawing.Color.Yellow
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.Items.AddRange(New Object() {"la_alpha", "la_texture", "la_text", "la_cyclic"})
        Me.CheckedListBox1.Location = New System.Drawing.Point(208, 31)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(76, 66)
        Me.CheckedListBox1.TabIndex = 10
        '
        'AnimList
        '
        Me.AnimList.BackColor = System.Drawing.SystemColors.Desktop
        Me.AnimList.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.AnimList.ForeColor = System.Drawing.Color.Gold
        Me.AnimList.HideSelection = False
        Me.AnimList.HotTracking = True
        Me.AnimList.LineColor = System.Drawing.Color.Red
        Me.AnimList.Location = New System.Drawing.Point(21, 31)
        Me.AnimList.Name = "AnimList"
        TreeNode1.Name = "asus_logo_01"
        TreeNode1.Text = "asus_logo_01"
        TreeNode2.Name = "ui_btn_hint"
        TreeNode2.Text = "ui_btn_hint"
        TreeNode3.Name = "ui_too_slow_blinking"
        TreeNode3.Text = "ui_too_slow_blinking"
        TreeNode4.Name = "ui_pda_contacts"
        TreeNode4.Text = "ui_pda_contacts"
        TreeNode5.Name = "ui_mp_minimap_af_enemy"
        TreeNode5.Text = "ui_mp_minimap_af_enemy"
        TreeNode6.Name = "ui_mp_minimap_af_friend"
        TreeNode6.Text = "ui_mp_minimap_af_friend"
        TreeNode7.Name = "ui_mp_minimap_af_neutral"
        TreeNode7.Text = "ui_mp_minimap_af_neutral"
        TreeNode8.Name = "tutor_rad_sign_clr"
        TreeNode8.Text = "tutor_rad_sign_clr"
        Me.AnimList.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6, TreeNode7, TreeNode8})
        Me.AnimList.ShowPlusMinus = False
        Me.AnimList.ShowRootLines = False
        Me.AnimList.Size = New System.Drawing.Size(184, 156)
        Me.AnimList.TabIndex = 21
        '
        'PicTexture
        '
        Me.PicTexture.BackColor = System.Drawing.Color.Transparent
        Me.PicTexture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicTexture.Location = New System.Drawing.Point(162, 103)
        Me.PicTexture.Name = "PicTexture"
        Me.PicTexture.Size = New System.Drawing.Size(100, 50)
        Me.PicTexture.TabIndex = 25
        Me.PicTexture.TabStop = False
        Me.PicTexture.Visible = False
        '
        'PicText
        '
        Me.PicText.BackColor = System.Drawing.Color.Transparent
        Me.PicText.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicText.Location = New System.Drawing.Point(162, 160)
        Me.PicText.Name = "PicText"
        Me.PicText.Size = New System.Drawing.Size(100, 50)
        Me.PicText.TabIndex = 26
        Me.PicText.TabStop = False
        Me.PicText.Visible = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.img_close
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Location = New System.Drawing.Point(426, 0)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(20, 20)
        Me.Button3.TabIndex = 27
        Me.Button3.UseVisualStyleBackColor = False
        '
        'TranspControl3
        '
        Me.TranspControl3.BackColor = System.Drawing.Color.Transparent
        Me.TranspControl3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TranspControl3.BackImage = Nothing
        Me.TranspControl3.FillColor = System.Drawing.Color.Transparent
        Me.TranspControl3.ForeColor = System.Drawing.Color.Transparent
        Me.TranspControl3.GlassColor = System.Drawing.Color.Transparent
        Me.TranspControl3.GlassMode = True
        Me.TranspControl3.LineWidth = 2
        Me.TranspControl3.Location = New System.Drawing.Point(0, 0)
        Me.TranspControl3.Name = "TranspControl3"
        Me.TranspControl3.Opacity = 100
        Me.TranspControl3.Size = New System.Drawing.Size(115, 34)
        Me.TranspControl3.TabIndex = 24
        Me.TranspControl3.TranspKey = System.Drawing.Color.Transparent
        Me.TranspControl3.Visible = False
        '
        'TranspControl2
        '
        Me.TranspControl2.BackColor = System.Drawing.Color.Transparent
        Me.TranspControl2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TranspControl2.BackImage = Nothing
        Me.TranspControl2.FillColor = System.Drawing.Color.Transparent
        Me.TranspControl2.ForeColor = System.Drawing.Color.Transparent
        Me.TranspControl2.GlassColor = System.Drawing.Color.Red
        Me.TranspControl2.GlassMode = True
        Me.TranspControl2.LineWidth = 2
        Me.TranspControl2.Location = New System.Drawing.Point(121, 103)
        Me.TranspControl2.Name = "TranspControl2"
        Me.TranspControl2.Opacity = 5
        Me.TranspControl2.Size = New System.Drawing.Size(156, 150)
        Me.TranspControl2.TabIndex = 23
        Me.TranspControl2.TranspKey = System.Drawing.Color.Transparent
        '
        'TranspControl1
        '
        Me.TranspControl1.BackColor = System.Drawing.Color.Transparent
        Me.TranspControl1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TranspControl1.BackImage = Nothing
        Me.TranspControl1.FillColor = System.Drawing.Color.Transparent
        Me.TranspControl1.ForeColor = System.Drawing.Color.Transparent
        Me.TranspControl1.GlassColor = System.Drawing.Color.Transparent
        Me.TranspControl1.GlassMode = True
        Me.TranspControl1.LineWidth = 2
        Me.TranspControl1.Location = New System.Drawing.Point(288, 31)
        Me.TranspControl1.Name = "TranspControl1"
        Me.TranspControl1.Opacity = 100
        Me.TranspControl1.Size = New System.Drawing.Size(153, 150)
        Me.TranspControl1.TabIndex = 22
        Me.TranspControl1.TranspKey = System.Drawing.Color.Transparent
        '
        'FormSelectAnim
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.WndFind
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(446, 219)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.PicText)
        Me.Controls.Add(Me.PicTexture)
        Me.Controls.Add(Me.TranspControl3)
        Me.Controls.Add(Me.TranspControl2)
        Me.Controls.Add(Me.TranspControl1)
        Me.Controls.Add(Me.AnimList)
        Me.Controls.Add(Me.CheckedListBox1)
        Me.Controls.Add(Me.CHBNoAnim)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FormSelectAnim"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        DirectCast(Me.PicTexture, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.PicText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CHBNoAnim As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents AnimList As System.Windows.Forms.TreeView
    Friend WithEvents TranspControl1 As WindowsApplication1.TranspControl.TranspControl
    Friend WithEvents TranspControl2 As WindowsApplication1.TranspControl.TranspControl
    Friend WithEvents TranspControl3 As WindowsApplication1.TranspControl.TranspControl
    Friend WithEvents PicTexture As System.Windows.Forms.PictureBox
    Friend WithEvents PicText As System.Windows.Forms.PictureBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
