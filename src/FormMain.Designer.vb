Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.PropertyGrid1 = New System.Windows.Forms.PropertyGrid
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ElementsPanel = New System.Windows.Forms.TreeView
        Me.MainFormPrj = New System.Windows.Forms.Panel
        Me.PanelProgress = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.LabelProgress = New System.Windows.Forms.Label
        Me.ContextMenuStripAllEls = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuToFront = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuToBack = New System.Windows.Forms.ToolStripMenuItem
        Me.BrowserElements = New System.Windows.Forms.TreeView
        Me.LabelBrowser = New System.Windows.Forms.Label
        Me.ContextMenuStripTabC = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStripTabBtn = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ФайлToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.СоздатьПроектTSMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.СохранитьПроектTSMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.СохранитьПроэктКакTSMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ЗакрытьПроектToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ОткрытьПроектTSMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ВыходTSMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ПроектToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ПостроитьTSMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ИнструментыToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.НастройкиToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.СправкаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ИнструкцияToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ОПрограммеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ButtonCloseW = New System.Windows.Forms.Button
        Me.ButtonNormalW = New System.Windows.Forms.Button
        Me.ButtonMinimizeW = New System.Windows.Forms.Button
        Me.RightForm = New System.Windows.Forms.PictureBox
        Me.LeftForm = New System.Windows.Forms.PictureBox
        Me.UpForm = New System.Windows.Forms.PictureBox
        Me.DownForm = New System.Windows.Forms.PictureBox
        Me.ContextMenuRadControl = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuAddRadio = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuRadMakeTransp = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripRemoveRad = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuTabForm = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_DeleteTabPage = New System.Windows.Forms.ToolStripMenuItem
        Me.UserProgressBar1 = New UserProgressBar
        Me.PanelProgress.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripAllEls.SuspendLayout()
        Me.ContextMenuStripTabC.SuspendLayout()
        Me.ContextMenuStripTabBtn.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.RightForm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftForm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpForm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DownForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuRadControl.SuspendLayout()
        Me.ContextMenuTabForm.SuspendLayout()
        CType(Me.UserProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PropertyGrid1
        '
        Me.PropertyGrid1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PropertyGrid1.CategoryForeColor = System.Drawing.Color.Black
        Me.PropertyGrid1.CommandsForeColor = System.Drawing.Color.Black
        Me.PropertyGrid1.CommandsLinkColor = System.Drawing.Color.Blue
        Me.PropertyGrid1.HelpBackColor = System.Drawing.Color.Black
        Me.PropertyGrid1.HelpForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PropertyGrid1.LineColor = System.Drawing.SystemColors.WindowFrame
        Me.PropertyGrid1.Location = New System.Drawing.Point(24, 65)
        Me.PropertyGrid1.Name = "PropertyGrid1"
        Me.PropertyGrid1.Size = New System.Drawing.Size(160, 284)
        Me.PropertyGrid1.TabIndex = 8
        Me.PropertyGrid1.ViewBackColor = System.Drawing.Color.Black
        Me.PropertyGrid1.ViewForeColor = System.Drawing.Color.Yellow
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "ui_beltbut_aim_h.bmp")
        Me.ImageList1.Images.SetKeyName(1, "ui_beltbut_aim_t.bmp")
        '
        'ElementsPanel
        '
        Me.ElementsPanel.BackColor = System.Drawing.Color.Black
        Me.ElementsPanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ElementsPanel.ForeColor = System.Drawing.Color.Yellow
        Me.ElementsPanel.HideSelection = False
        Me.ElementsPanel.ImageIndex = 0
        Me.ElementsPanel.ImageList = Me.ImageList1
        Me.ElementsPanel.Location = New System.Drawing.Point(24, 358)
        Me.ElementsPanel.Name = "ElementsPanel"
        Me.ElementsPanel.SelectedImageIndex = 0
        Me.ElementsPanel.ShowNodeToolTips = True
        Me.ElementsPanel.ShowPlusMinus = False
        Me.ElementsPanel.ShowRootLines = False
        Me.ElementsPanel.Size = New System.Drawing.Size(148, 150)
        Me.ElementsPanel.TabIndex = 14
        '
        'MainFormPrj
        '
        Me.MainFormPrj.AutoScroll = True
        Me.MainFormPrj.BackColor = System.Drawing.Color.Black
        Me.MainFormPrj.Location = New System.Drawing.Point(439, 395)
        Me.MainFormPrj.Name = "MainFormPrj"
        Me.MainFormPrj.Padding = New System.Windows.Forms.Padding(3)
        Me.MainFormPrj.Size = New System.Drawing.Size(319, 142)
        Me.MainFormPrj.TabIndex = 16
        '
        'PanelProgress
        '
        Me.PanelProgress.BackColor = System.Drawing.Color.Black
        Me.PanelProgress.Controls.Add(Me.UserProgressBar1)
        Me.PanelProgress.Controls.Add(Me.PictureBox1)
        Me.PanelProgress.Controls.Add(Me.LabelProgress)
        Me.PanelProgress.Location = New System.Drawing.Point(262, 275)
        Me.PanelProgress.Name = "PanelProgress"
        Me.PanelProgress.Size = New System.Drawing.Size(351, 55)
        Me.PanelProgress.TabIndex = 19
        Me.PanelProgress.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = Global.WindowsApplication1.My.Resources.Resources.ui_sega_healph
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(6, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(339, 26)
        Me.PictureBox1.TabIndex = 20
        Me.PictureBox1.TabStop = False
        '
        'LabelProgress
        '
        Me.LabelProgress.AutoSize = True
        Me.LabelProgress.BackColor = System.Drawing.Color.Transparent
        Me.LabelProgress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LabelProgress.ForeColor = System.Drawing.Color.Yellow
        Me.LabelProgress.Location = New System.Drawing.Point(3, 0)
        Me.LabelProgress.Name = "LabelProgress"
        Me.LabelProgress.Size = New System.Drawing.Size(68, 13)
        Me.LabelProgress.TabIndex = 19
        Me.LabelProgress.Text = "Создание "
        '
        'ContextMenuStripAllEls
        '
        Me.ContextMenuStripAllEls.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuToFront, Me.ToolStripMenuToBack})
        Me.ContextMenuStripAllEls.Name = "ContextMenuStrip1"
        Me.ContextMenuStripAllEls.Size = New System.Drawing.Size(167, 70)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.BackgroundImage = Global.WindowsApplication1.My.Resources.Resources.img_btn_ordinary_2
        Me.ToolStripMenuItem1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripMenuItem1.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuItem1.Image = Global.WindowsApplication1.My.Resources.Resources.ico_help
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(166, 22)
        Me.ToolStripMenuItem1.Text = "Удалить"
        '
        'ToolStripMenuToFront
        '
        Me.ToolStripMenuToFront.BackgroundImage = Global.WindowsApplication1.My.Resources.Resources.img_btn_ordinary_2
        Me.ToolStripMenuToFront.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripMenuToFront.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuToFront.Image = Global.WindowsApplication1.My.Resources.Resources.ico_new
        Me.ToolStripMenuToFront.Name = "ToolStripMenuToFront"
        Me.ToolStripMenuToFront.Size = New System.Drawing.Size(166, 22)
        Me.ToolStripMenuToFront.Text = "На передний план"
        Me.ToolStripMenuToFront.Visible = False
        '
        'ToolStripMenuToBack
        '
        Me.ToolStripMenuToBack.BackgroundImage = Global.WindowsApplication1.My.Resources.Resources.img_btn_ordinary_2
        Me.ToolStripMenuToBack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripMenuToBack.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuToBack.Image = Global.WindowsApplication1.My.Resources.Resources.ico_saveas
        Me.ToolStripMenuToBack.Name = "ToolStripMenuToBack"
        Me.ToolStripMenuToBack.Size = New System.Drawing.Size(166, 22)
        Me.ToolStripMenuToBack.Text = "На задний план"
        Me.ToolStripMenuToBack.Visible = False
        '
        'BrowserElements
        '
        Me.BrowserElements.BackColor = System.Drawing.Color.Black
        Me.BrowserElements.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BrowserElements.ForeColor = System.Drawing.Color.Gold
        Me.BrowserElements.HideSelection = False
        Me.BrowserElements.HotTracking = True
        Me.BrowserElements.ImageIndex = 0
        Me.BrowserElements.ImageList = Me.ImageList1
        Me.BrowserElements.Location = New System.Drawing.Point(24, 564)
        Me.BrowserElements.Name = "BrowserElements"
        Me.BrowserElements.SelectedImageIndex = 0
        Me.BrowserElements.ShowPlusMinus = False
        Me.BrowserElements.ShowRootLines = False
        Me.BrowserElements.Size = New System.Drawing.Size(148, 150)
        Me.BrowserElements.TabIndex = 20
        '
        'LabelBrowser
        '
        Me.LabelBrowser.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelBrowser.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LabelBrowser.ForeColor = System.Drawing.Color.Yellow
        Me.LabelBrowser.Location = New System.Drawing.Point(21, 511)
        Me.LabelBrowser.Name = "LabelBrowser"
        Me.LabelBrowser.Size = New System.Drawing.Size(151, 26)
        Me.LabelBrowser.TabIndex = 21
        Me.LabelBrowser.Text = "Обозреватель " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "элементов:"
        '
        'ContextMenuStripTabC
        '
        Me.ContextMenuStripTabC.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripMenuItem5, Me.ToolStripMenuItem2})
        Me.ContextMenuStripTabC.Name = "ContextMenuStrip1"
        Me.ContextMenuStripTabC.Size = New System.Drawing.Size(183, 70)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.BackgroundImage = CType(resources.GetObject("ToolStripMenuItem3.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripMenuItem3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripMenuItem3.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuItem3.Image = Global.WindowsApplication1.My.Resources.Resources.ico_open
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(182, 22)
        Me.ToolStripMenuItem3.Text = "Добавить вкладку"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.BackgroundImage = CType(resources.GetObject("ToolStripMenuItem5.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripMenuItem5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripMenuItem5.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuItem5.Image = Global.WindowsApplication1.My.Resources.Resources.ico_save
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(182, 22)
        Me.ToolStripMenuItem5.Text = "Сделать прозрачным"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.BackgroundImage = CType(resources.GetObject("ToolStripMenuItem2.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripMenuItem2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripMenuItem2.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuItem2.Image = Global.WindowsApplication1.My.Resources.Resources.ico_help
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(182, 22)
        Me.ToolStripMenuItem2.Text = "Удалить"
        '
        'ContextMenuStripTabBtn
        '
        Me.ContextMenuStripTabBtn.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4})
        Me.ContextMenuStripTabBtn.Name = "ContextMenuStrip1"
        Me.ContextMenuStripTabBtn.Size = New System.Drawing.Size(119, 26)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.BackgroundImage = Global.WindowsApplication1.My.Resources.Resources.img_btn_ordinary_2
        Me.ToolStripMenuItem4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripMenuItem4.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuItem4.Image = Global.WindowsApplication1.My.Resources.Resources.ico_help
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(118, 22)
        Me.ToolStripMenuItem4.Text = "Удалить"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackgroundImage = Global.WindowsApplication1.My.Resources.Resources.img_btn_ordinary_2
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ФайлToolStripMenuItem, Me.ПроектToolStripMenuItem, Me.ИнструментыToolStripMenuItem, Me.СправкаToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(19, 29)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(350, 24)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ФайлToolStripMenuItem
        '
        Me.ФайлToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.СоздатьПроектTSMenuItem, Me.СохранитьПроектTSMenuItem, Me.СохранитьПроэктКакTSMenuItem, Me.ЗакрытьПроектToolStripMenuItem, Me.ОткрытьПроектTSMenuItem, Me.ВыходTSMenuItem})
        Me.ФайлToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ФайлToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.ФайлToolStripMenuItem.Image = Global.WindowsApplication1.My.Resources.Resources.ico_open
        Me.ФайлToolStripMenuItem.Name = "ФайлToolStripMenuItem"
        Me.ФайлToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.ФайлToolStripMenuItem.Text = "Файл"
        '
        'СоздатьПроектTSMenuItem
        '
        Me.СоздатьПроектTSMenuItem.BackColor = System.Drawing.Color.Transparent
        Me.СоздатьПроектTSMenuItem.BackgroundImage = CType(resources.GetObject("СоздатьПроектTSMenuItem.BackgroundImage"), System.Drawing.Image)
        Me.СоздатьПроектTSMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.СоздатьПроектTSMenuItem.ForeColor = System.Drawing.Color.White
        Me.СоздатьПроектTSMenuItem.Image = Global.WindowsApplication1.My.Resources.Resources.ico_new
        Me.СоздатьПроектTSMenuItem.Name = "СоздатьПроектTSMenuItem"
        Me.СоздатьПроектTSMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.СоздатьПроектTSMenuItem.Text = "Создать проект                              Ctrl+N"
        '
        'СохранитьПроектTSMenuItem
        '
        Me.СохранитьПроектTSMenuItem.BackgroundImage = CType(resources.GetObject("СохранитьПроектTSMenuItem.BackgroundImage"), System.Drawing.Image)
        Me.СохранитьПроектTSMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.СохранитьПроектTSMenuItem.ForeColor = System.Drawing.Color.White
        Me.СохранитьПроектTSMenuItem.Image = Global.WindowsApplication1.My.Resources.Resources.ico_save
        Me.СохранитьПроектTSMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.СохранитьПроектTSMenuItem.Name = "СохранитьПроектTSMenuItem"
        Me.СохранитьПроектTSMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.СохранитьПроектTSMenuItem.Text = "Сохранить проект                          Ctrl+S"
        '
        'СохранитьПроэктКакTSMenuItem
        '
        Me.СохранитьПроэктКакTSMenuItem.BackgroundImage = CType(resources.GetObject("СохранитьПроэктКакTSMenuItem.BackgroundImage"), System.Drawing.Image)
        Me.СохранитьПроэктКакTSMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.СохранитьПроэктКакTSMenuItem.ForeColor = System.Drawing.Color.White
        Me.СохранитьПроэктКакTSMenuItem.Image = Global.WindowsApplication1.My.Resources.Resources.ico_saveas
        Me.СохранитьПроэктКакTSMenuItem.Name = "СохранитьПроэктКакTSMenuItem"
        Me.СохранитьПроэктКакTSMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.СохранитьПроэктКакTSMenuItem.Text = "Сохранить проект как..."
        '
        'ЗакрытьПроектToolStripMenuItem
        '
        Me.ЗакрытьПроектToolStripMenuItem.BackgroundImage = CType(resources.GetObject("ЗакрытьПроектToolStripMenuItem.BackgroundImage"), System.Drawing.Image)
        Me.ЗакрытьПроектToolStripMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ЗакрытьПроектToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.ЗакрытьПроектToolStripMenuItem.Image = Global.WindowsApplication1.My.Resources.Resources.ico_close
        Me.ЗакрытьПроектToolStripMenuItem.Name = "ЗакрытьПроектToolStripMenuItem"
        Me.ЗакрытьПроектToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.ЗакрытьПроектToolStripMenuItem.Text = "Закрыть проект                             Ctrl+W"
        '
        'ОткрытьПроектTSMenuItem
        '
        Me.ОткрытьПроектTSMenuItem.BackgroundImage = CType(resources.GetObject("ОткрытьПроектTSMenuItem.BackgroundImage"), System.Drawing.Image)
        Me.ОткрытьПроектTSMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ОткрытьПроектTSMenuItem.ForeColor = System.Drawing.Color.White
        Me.ОткрытьПроектTSMenuItem.Image = Global.WindowsApplication1.My.Resources.Resources.ico_open
        Me.ОткрытьПроектTSMenuItem.Name = "ОткрытьПроектTSMenuItem"
        Me.ОткрытьПроектTSMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.ОткрытьПроектTSMenuItem.Text = "Открыть проект                             Ctrl+O"
        '
        'ВыходTSMenuItem
        '
        Me.ВыходTSMenuItem.BackgroundImage = CType(resources.GetObject("ВыходTSMenuItem.BackgroundImage"), System.Drawing.Image)
        Me.ВыходTSMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ВыходTSMenuItem.ForeColor = System.Drawing.Color.White
        Me.ВыходTSMenuItem.Image = Global.WindowsApplication1.My.Resources.Resources.ico_exit
        Me.ВыходTSMenuItem.Name = "ВыходTSMenuItem"
        Me.ВыходTSMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.ВыходTSMenuItem.Text = "Выход                                                Alt+F4"
        '
        'ПроектToolStripMenuItem
        '
        Me.ПроектToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ПостроитьTSMenuItem})
        Me.ПроектToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ПроектToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.ПроектToolStripMenuItem.Image = CType(resources.GetObject("ПроектToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ПроектToolStripMenuItem.Name = "ПроектToolStripMenuItem"
        Me.ПроектToolStripMenuItem.Size = New System.Drawing.Size(78, 20)
        Me.ПроектToolStripMenuItem.Text = "Проект"
        '
        'ПостроитьTSMenuItem
        '
        Me.ПостроитьTSMenuItem.BackgroundImage = Global.WindowsApplication1.My.Resources.Resources.img_btn_ordinary_2
        Me.ПостроитьTSMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ПостроитьTSMenuItem.ForeColor = System.Drawing.Color.White
        Me.ПостроитьTSMenuItem.Image = Global.WindowsApplication1.My.Resources.Resources.ico_build
        Me.ПостроитьTSMenuItem.Name = "ПостроитьTSMenuItem"
        Me.ПостроитьTSMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.ПостроитьTSMenuItem.Text = "Построить            Ctrl+B"
        '
        'ИнструментыToolStripMenuItem
        '
        Me.ИнструментыToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.НастройкиToolStripMenuItem})
        Me.ИнструментыToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ИнструментыToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.ИнструментыToolStripMenuItem.Image = CType(resources.GetObject("ИнструментыToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ИнструментыToolStripMenuItem.Name = "ИнструментыToolStripMenuItem"
        Me.ИнструментыToolStripMenuItem.Size = New System.Drawing.Size(116, 20)
        Me.ИнструментыToolStripMenuItem.Text = "Инструменты"
        '
        'НастройкиToolStripMenuItem
        '
        Me.НастройкиToolStripMenuItem.BackgroundImage = Global.WindowsApplication1.My.Resources.Resources.img_btn_ordinary_2
        Me.НастройкиToolStripMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.НастройкиToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.НастройкиToolStripMenuItem.Image = Global.WindowsApplication1.My.Resources.Resources.ico_set
        Me.НастройкиToolStripMenuItem.Name = "НастройкиToolStripMenuItem"
        Me.НастройкиToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.НастройкиToolStripMenuItem.Text = "Настройки"
        '
        'СправкаToolStripMenuItem
        '
        Me.СправкаToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ИнструкцияToolStripMenuItem, Me.ОПрограммеToolStripMenuItem})
        Me.СправкаToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.СправкаToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.СправкаToolStripMenuItem.Image = CType(resources.GetObject("СправкаToolStripMenuItem.Image"), System.Drawing.Image)
        Me.СправкаToolStripMenuItem.Name = "СправкаToolStripMenuItem"
        Me.СправкаToolStripMenuItem.Size = New System.Drawing.Size(84, 20)
        Me.СправкаToolStripMenuItem.Text = "Справка"
        '
        'ИнструкцияToolStripMenuItem
        '
        Me.ИнструкцияToolStripMenuItem.BackgroundImage = CType(resources.GetObject("ИнструкцияToolStripMenuItem.BackgroundImage"), System.Drawing.Image)
        Me.ИнструкцияToolStripMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ИнструкцияToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.ИнструкцияToolStripMenuItem.Image = Global.WindowsApplication1.My.Resources.Resources.ico_help
        Me.ИнструкцияToolStripMenuItem.Name = "ИнструкцияToolStripMenuItem"
        Me.ИнструкцияToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.ИнструкцияToolStripMenuItem.Text = "Справка"
        '
        'ОПрограммеToolStripMenuItem
        '
        Me.ОПрограммеToolStripMenuItem.BackgroundImage = CType(resources.GetObject("ОПрограммеToolStripMenuItem.BackgroundImage"), System.Drawing.Image)
        Me.ОПрограммеToolStripMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ОПрограммеToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.ОПрограммеToolStripMenuItem.Image = Global.WindowsApplication1.My.Resources.Resources.ico_open
        Me.ОПрограммеToolStripMenuItem.Name = "ОПрограммеToolStripMenuItem"
        Me.ОПрограммеToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.ОПрограммеToolStripMenuItem.Text = "О программе"
        '
        'ButtonCloseW
        '
        Me.ButtonCloseW.BackColor = System.Drawing.Color.Maroon
        Me.ButtonCloseW.BackgroundImage = CType(resources.GetObject("ButtonCloseW.BackgroundImage"), System.Drawing.Image)
        Me.ButtonCloseW.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonCloseW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonCloseW.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ButtonCloseW.Location = New System.Drawing.Point(519, 3)
        Me.ButtonCloseW.Name = "ButtonCloseW"
        Me.ButtonCloseW.Size = New System.Drawing.Size(29, 23)
        Me.ButtonCloseW.TabIndex = 6
        Me.ButtonCloseW.UseVisualStyleBackColor = False
        '
        'ButtonNormalW
        '
        Me.ButtonNormalW.BackgroundImage = Global.WindowsApplication1.My.Resources.Resources.img_norm_w
        Me.ButtonNormalW.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonNormalW.Enabled = False
        Me.ButtonNormalW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNormalW.Location = New System.Drawing.Point(695, 5)
        Me.ButtonNormalW.Name = "ButtonNormalW"
        Me.ButtonNormalW.Size = New System.Drawing.Size(29, 23)
        Me.ButtonNormalW.TabIndex = 5
        Me.ButtonNormalW.UseVisualStyleBackColor = True
        '
        'ButtonMinimizeW
        '
        Me.ButtonMinimizeW.BackColor = System.Drawing.Color.Maroon
        Me.ButtonMinimizeW.BackgroundImage = CType(resources.GetObject("ButtonMinimizeW.BackgroundImage"), System.Drawing.Image)
        Me.ButtonMinimizeW.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonMinimizeW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMinimizeW.Location = New System.Drawing.Point(652, 5)
        Me.ButtonMinimizeW.Name = "ButtonMinimizeW"
        Me.ButtonMinimizeW.Size = New System.Drawing.Size(29, 23)
        Me.ButtonMinimizeW.TabIndex = 4
        Me.ButtonMinimizeW.UseVisualStyleBackColor = False
        '
        'RightForm
        '
        Me.RightForm.Image = CType(resources.GetObject("RightForm.Image"), System.Drawing.Image)
        Me.RightForm.Location = New System.Drawing.Point(929, 106)
        Me.RightForm.Name = "RightForm"
        Me.RightForm.Size = New System.Drawing.Size(13, 243)
        Me.RightForm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.RightForm.TabIndex = 3
        Me.RightForm.TabStop = False
        '
        'LeftForm
        '
        Me.LeftForm.Image = CType(resources.GetObject("LeftForm.Image"), System.Drawing.Image)
        Me.LeftForm.Location = New System.Drawing.Point(0, 65)
        Me.LeftForm.Name = "LeftForm"
        Me.LeftForm.Size = New System.Drawing.Size(13, 243)
        Me.LeftForm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LeftForm.TabIndex = 2
        Me.LeftForm.TabStop = False
        '
        'UpForm
        '
        Me.UpForm.Image = CType(resources.GetObject("UpForm.Image"), System.Drawing.Image)
        Me.UpForm.Location = New System.Drawing.Point(0, 0)
        Me.UpForm.Name = "UpForm"
        Me.UpForm.Size = New System.Drawing.Size(578, 26)
        Me.UpForm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.UpForm.TabIndex = 1
        Me.UpForm.TabStop = False
        '
        'DownForm
        '
        Me.DownForm.BackgroundImage = Global.WindowsApplication1.My.Resources.Resources.DownForm
        Me.DownForm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.DownForm.Location = New System.Drawing.Point(0, 812)
        Me.DownForm.Name = "DownForm"
        Me.DownForm.Size = New System.Drawing.Size(184, 10)
        Me.DownForm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.DownForm.TabIndex = 0
        Me.DownForm.TabStop = False
        '
        'ContextMenuRadControl
        '
        Me.ContextMenuRadControl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuAddRadio, Me.ToolStripMenuRadMakeTransp, Me.ToolStripRemoveRad})
        Me.ContextMenuRadControl.Name = "ContextMenuStrip1"
        Me.ContextMenuRadControl.Size = New System.Drawing.Size(209, 70)
        '
        'ToolStripMenuAddRadio
        '
        Me.ToolStripMenuAddRadio.BackgroundImage = CType(resources.GetObject("ToolStripMenuAddRadio.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripMenuAddRadio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripMenuAddRadio.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuAddRadio.Image = Global.WindowsApplication1.My.Resources.Resources.ico_set
        Me.ToolStripMenuAddRadio.Name = "ToolStripMenuAddRadio"
        Me.ToolStripMenuAddRadio.Size = New System.Drawing.Size(208, 22)
        Me.ToolStripMenuAddRadio.Text = "Добавить переключатель"
        '
        'ToolStripMenuRadMakeTransp
        '
        Me.ToolStripMenuRadMakeTransp.BackgroundImage = CType(resources.GetObject("ToolStripMenuRadMakeTransp.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripMenuRadMakeTransp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripMenuRadMakeTransp.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuRadMakeTransp.Image = Global.WindowsApplication1.My.Resources.Resources.ico_open
        Me.ToolStripMenuRadMakeTransp.Name = "ToolStripMenuRadMakeTransp"
        Me.ToolStripMenuRadMakeTransp.Size = New System.Drawing.Size(208, 22)
        Me.ToolStripMenuRadMakeTransp.Text = "Сделать прозрачным"
        '
        'ToolStripRemoveRad
        '
        Me.ToolStripRemoveRad.BackgroundImage = CType(resources.GetObject("ToolStripRemoveRad.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripRemoveRad.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripRemoveRad.ForeColor = System.Drawing.Color.White
        Me.ToolStripRemoveRad.Image = Global.WindowsApplication1.My.Resources.Resources.ico_help
        Me.ToolStripRemoveRad.Name = "ToolStripRemoveRad"
        Me.ToolStripRemoveRad.Size = New System.Drawing.Size(208, 22)
        Me.ToolStripRemoveRad.Text = "Удалить"
        '
        'ContextMenuTabForm
        '
        Me.ContextMenuTabForm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_DeleteTabPage})
        Me.ContextMenuTabForm.Name = "ContextMenuStrip1"
        Me.ContextMenuTabForm.Size = New System.Drawing.Size(119, 26)
        '
        'ToolStripMenuItem_DeleteTabPage
        '
        Me.ToolStripMenuItem_DeleteTabPage.BackgroundImage = Global.WindowsApplication1.My.Resources.Resources.img_btn_ordinary_2
        Me.ToolStripMenuItem_DeleteTabPage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripMenuItem_DeleteTabPage.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuItem_DeleteTabPage.Image = Global.WindowsApplication1.My.Resources.Resources.ico_help
        Me.ToolStripMenuItem_DeleteTabPage.Name = "ToolStripMenuItem_DeleteTabPage"
        Me.ToolStripMenuItem_DeleteTabPage.Size = New System.Drawing.Size(118, 22)
        Me.ToolStripMenuItem_DeleteTabPage.Text = "Удалить"
        '
        'UserProgressBar1
        '
        Me.UserProgressBar1.BackColor = System.Drawing.Color.Black
        Me.UserProgressBar1.BackgroundImage = CType(resources.GetObject("UserProgressBar1.BackgroundImage"), System.Drawing.Image)
        Me.UserProgressBar1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UserProgressBar1.CurrentValue = CType(44, UInteger)
        Me.UserProgressBar1.FillColor = System.Drawing.Color.Green
        Me.UserProgressBar1.FillStyle = UserProgressBar.FillStyleEnum.Texture
        Me.UserProgressBar1.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.UserProgressBar1.ForeColor = System.Drawing.Color.White
        Me.UserProgressBar1.Location = New System.Drawing.Point(48, 23)
        Me.UserProgressBar1.Maximum = CType(100, UInteger)
        Me.UserProgressBar1.Minimum = CType(0, UInteger)
        Me.UserProgressBar1.Name = "UserProgressBar1"
        Me.UserProgressBar1.ProgressOrientation = UserProgressBar.OrientationEnum.Horisontal
        Me.UserProgressBar1.ProgressTexture = Global.WindowsApplication1.My.Resources.Resources.ui_sega_healph_progress
        Me.UserProgressBar1.Size = New System.Drawing.Size(267, 10)
        Me.UserProgressBar1.TabIndex = 18
        Me.UserProgressBar1.TabStop = False
        Me.UserProgressBar1.Text = "UserProgressBar1"
        Me.UserProgressBar1.WrittenText = UserProgressBar.WTenum.PercentageWithSumbol
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImage = Global.WindowsApplication1.My.Resources.Resources.ui_brokenline_back
        Me.ClientSize = New System.Drawing.Size(953, 697)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelBrowser)
        Me.Controls.Add(Me.BrowserElements)
        Me.Controls.Add(Me.PanelProgress)
        Me.Controls.Add(Me.PropertyGrid1)
        Me.Controls.Add(Me.ElementsPanel)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ButtonCloseW)
        Me.Controls.Add(Me.ButtonNormalW)
        Me.Controls.Add(Me.ButtonMinimizeW)
        Me.Controls.Add(Me.RightForm)
        Me.Controls.Add(Me.LeftForm)
        Me.Controls.Add(Me.UpForm)
        Me.Controls.Add(Me.DownForm)
        Me.Controls.Add(Me.MainFormPrj)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FormMain"
        Me.PanelProgress.ResumeLayout(False)
        Me.PanelProgress.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripAllEls.ResumeLayout(False)
        Me.ContextMenuStripTabC.ResumeLayout(False)
        Me.ContextMenuStripTabBtn.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.RightForm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftForm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpForm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DownForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuRadControl.ResumeLayout(False)
        Me.ContextMenuTabForm.ResumeLayout(False)
        CType(Me.UserProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
