' Wraps each designer element in an object that a PropertyGrid can edit and that writes every
' change onto a WinForms control held late-bound in VisElement. Each nested S* constructor creates
' its control, sets the control's Tag to the wrapper, adds the control to owner.Controls and hands
' it to a new Moving instance. Base setters and editors find the element kind by calling
' Tag.ClassName late-bound, so Tag must be set before texture is assigned. The texture setter is
' the core: it loads bitmaps under FormMain.PathConfigure and composes them by class, and the size
' setter reapplies it so composed bitmaps follow resizes. The modal editors show a form and return
' its SelectedValue, which the grid then passes to the matching setter.
Imports System.ComponentModel
Imports System.Drawing.Design

Partial Public Class Elements
    ''' <summary>
    ''' The control behind this wrapper, typed Object so that every member reaches it through late
    ''' binding whatever its control type is. Each subclass constructor assigns it before any
    ''' property is set, because the setters dereference it straight away.
    ''' </summary>
    Private VisElement As Object
    Public Class TextureEditor
        Inherits System.Drawing.Design.UITypeEditor

        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        End Function
        ''' <summary>
        ''' Runs when the grid's Texture button is pressed. It reads the currently selected element
        ''' from FormMain.PropertyGrid1, not from context. The value it returns goes to the texture
        ''' setter, which decides whether the chosen name is usable for that element's class.
        ''' </summary>
        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
            ' ClassName and texture are resolved late-bound on whatever wrapper is selected. A
            ' checkbox outside project type "COP" gets a message, and its current texture is
            ' returned, so the grid sees no change.
            If FormMain.PropertyGrid1.SelectedObject.ClassName = "SCheckBox" AndAlso FormMain.ProjectType <> "COP" Then
                MsgBox("Элемент CheckBox поддерживает выбор текстуры только в проектах для Зов Припяти")
                Return FormMain.PropertyGrid1.SelectedObject.texture

            End If
            ' ShowDialog blocks until the form closes. SelectedValue is then read from the same
            ' default form instance, so it holds the form's last choice.
            FormSelectTexture.ShowDialog()
            Return FormSelectTexture.SelectedValue

        End Function

    End Class
    Public Class ColorEditor
        Inherits System.Drawing.Design.UITypeEditor

        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        End Function
        ''' <summary>
        ''' The returned string is parsed by the TextColor setters as "r,g,b", optionally followed
        ''' by ";" and more text.
        ''' </summary>
        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
            FormColorEdit.ShowDialog()
            Return FormColorEdit.SelectedValue

        End Function

    End Class
    ''' <summary>
    ''' Supplies a fixed, exclusive list of font names for TextFont. The grid therefore shows a
    ''' drop-down and rejects names that are not in ListValues.
    ''' </summary>
    Public Class FontsList
        Inherits System.ComponentModel.StringConverter
        ''' <summary>
        ''' TextFont relies on the digits inside these names: for SList it turns them into
        ''' ItemHeight, so graffiti22 gives 22.
        ''' </summary>
        Private ListValues As String() = New String() {"graffiti19", "graffiti22", "graffiti50", "graffiti32", "letterica16", "letterica18", "letterica25"}

        Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
            Return New System.ComponentModel.TypeConverter.StandardValuesCollection(ListValues)
        End Function
        Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

    End Class


#Region "Common descriptions"


    ''' <summary>
    ''' Setting the name renames the control and then refreshes FormMain's element browser.
    ''' STabButton and SRadioButton override this property and skip the refresh.
    ''' </summary>
    <DisplayName("Name"), MergableProperty(False)> _
   <Description("Имя для идентификации элемента")> _
   Public Overridable Property name() As String
        Get
            Return VisElement.Name
        End Get
        Set(ByVal value As String)
            VisElement.Name = value
            FormMain.UpdateBrowserElements()
        End Set
    End Property
    ''' <summary>
    ''' Position maps directly onto Control.Location, in pixels relative to the parent.
    ''' </summary>
    <Description("Координаты расположения элемента")> _
    <DisplayName("Position")> _
    Public Property point() As Point
        Get
            Return VisElement.Location
        End Get
        Set(ByVal value As Point)
            VisElement.Location = value
        End Set
    End Property

    ''' <summary>
    ''' Overridable because SCheckBox and SRadioButton replace it with a read-only size. Any other
    ''' class's composed texture is rebuilt here whenever its size changes.
    ''' </summary>
    <DisplayName("Size"), Description("Размер элемента")> _
    Public Overridable Property size() As Size
        Get
            Return VisElement.Size
        End Get
        Set(ByVal value As Size)
            VisElement.Size = value

            ' A static in complex_mode wraps its label at the panel width, so the label's width
            ' cap is refreshed to the new width. The label's height is capped at 5000.
            If (TypeOf VisElement.Tag Is Elements.SStatic) AndAlso VisElement.Tag.LabelOnStatic IsNot Nothing Then
                If (VisElement.Tag.complex_mode) Then
                    VisElement.Tag.LabelOnStatic.MaximumSize = New Size(VisElement.Width, 5000)
                End If

            End If
            ' VB names are case-insensitive, so Texture here is the overridable texture property,
            ' and assigning it runs the subclass setter. For example, an SFrame resized to 300x200
            ' gets its frame pieces retiled into a new 300x200 bitmap. For classes whose override
            ' only stores the value, this step does nothing visible.
            Texture = Texture_
        End Set
    End Property
    ''' <summary>
    ''' The last texture name accepted by the base texture setter. It stays unchanged whenever the
    ''' setter exits early on a missing file or an unsupported video.
    ''' </summary>
    Private Texture_ As String

    ''' <summary>
    ''' Snaps the element to the parent edges named by the anchor. Multi-edge anchors then also
    ''' stretch the element across the parent, but only for the classes allowed to grow in that
    ''' direction.
    ''' </summary>
    <DisplayName("PointStyle")> _
    <Description("Определяет грани, к которым будет привязан элемент")> _
    Public Property PointStyle() As AnchorStyles
        Get
            Return VisElement.Anchor
        End Get
        Set(ByVal value As AnchorStyles)
            ' Parent sizes are read once before any move. The element must already be parented, or
            ' VisElement.Parent is Nothing.
            Dim parentHeight As Integer
            Dim parentWidth As Integer = VisElement.Parent.Width
            parentHeight = VisElement.Parent.Height
            With VisElement
                ' Enum.ToString lists the set flags of AnchorStyles in ascending value order (Top,
                ' Bottom, Left, Right), so Top|Left arrives as "Top, Left". Combinations of two
                ' opposite edges fall through this first block unchanged.
                Select Case value.ToString()
                    Case "Top, Left"
                        .Location = New Point(0, 0)
                    Case "Top, Right"
                        ' Right-aligned: with a parent 400 wide and an element 100 wide, x = 300
                        ' and y = 0.
                        .Location = New Point(parentWidth - .Width, 0)
                    Case "Bottom, Left"
                        .Location = New Point(0, parentHeight - .Height)
                    Case "Bottom, Right"
                        .Location = New Point(parentWidth - .Width, parentHeight - .Height)
                    Case "Top"
                        ' The other coordinate for single-edge anchors comes from
                        ' Functions.GetPCtrPointOf, with "x" or "y" choosing the axis.
                        .Location = New Point(Functions.GetPCtrPointOf(VisElement, "x"), 0)
                    Case "Left"
                        .Location = New Point(0, Functions.GetPCtrPointOf(VisElement, "y"))
                    Case "Right"
                        .Location = New Point(parentWidth - .Width, Functions.GetPCtrPointOf(VisElement, "y"))
                    Case "Bottom"
                        .Location = New Point(Functions.GetPCtrPointOf(VisElement, "x"), parentHeight - .Height)
                End Select
                ' The anchor is applied before the class check, so the classes that exit here keep
                ' the new anchor even though they are never stretched.
                VisElement.Anchor = value
                ' Button-like elements keep their own size. They are only moved by the first
                ' block, whatever edges are chosen.
                Select Case VisElement.Tag.ClassName
                    Case "SButton", "STabButton", "SRadioButton", "SCheckBox"
                        Exit Property
                End Select
                ' Left+Right anchors stretch the element to the parent's full width, at the top or
                ' the bottom edge.
                Select Case value.ToString()
                    Case "Top, Left, Right"
                        .Location = New Point(0, 0)
                        .Size = New Size(parentWidth, .Height)
                    Case "Bottom, Left, Right"
                        .Location = New Point(0, parentHeight - .Height)
                        .Size = New Size(parentWidth, .Height)
                End Select
                VisElement.Anchor = value
                ' These classes may stretch horizontally but not vertically, so they stop before
                ' the block that sets the height to parentHeight.
                Select Case VisElement.Tag.ClassName
                    Case "SFrameLine", "SEditBox", "SProgressBar", "SComboBox", "STrackBar", "SSpinNum", "STabControl"
                        Exit Property
                End Select
                ' Only the remaining classes (for example SStatic, SList, SFrame) reach the
                ' vertical stretches. Top+Bottom gives full parent height, and all four edges fill
                ' the parent.
                Select Case value.ToString()
                    Case "Top, Bottom, Left"
                        .Location = New Point(0, 0)
                        .Size = New Size(.Width, parentHeight)
                    Case "Top, Bottom, Right"
                        ' The size is set before the location. The x position is then computed
                        ' from the width the control actually has after any MinimumSize or
                        ' MaximumSize limit.
                        .Size = New Size(.Width, parentHeight)
                        .Location = New Point(parentWidth - .Width, 0)
                    Case "Top, Bottom"
                        .Size = New Size(.Width, parentHeight)
                        .Location = New Point(Functions.GetPCtrPointOf(VisElement, "x"), 0)
                    Case "Top, Bottom, Left, Right"
                        .Size = New Size(parentWidth, parentHeight)
                        .Location = New Point(0, 0)
                End Select
            End With
            VisElement.Anchor = value
        End Set
    End Property

#End Region
    ''' <summary>
    ''' Hidden from the grid and True by default. SCheckBox sets it to False; nothing in this class
    ''' reads it apart from the Sizable getter.
    ''' </summary>
    Private SizableElement As Boolean = True
    <Browsable(False)> Public Property Sizable As Boolean
        Get
            Return SizableElement
        End Get
        Set(ByVal value As Boolean)
            SizableElement = value
        End Set
    End Property

    ''' <summary>
    ''' Overridable: several subclasses replace it with a setter that ignores the name and loads
    ''' fixed files, or that only stores the value. The base setter chooses its work by the
    ''' late-bound Tag.ClassName, so VisElement.Tag must already be the wrapper.
    ''' </summary>
    <DisplayName("Texture")> <Description("Текстура элемента")> _
    <Editor(GetType(TextureEditor), GetType(UITypeEditor))> _
    Public Overridable Property texture() As String
        Get
            Return Texture_
        End Get
        Set(ByVal value As String)
            ' Assigning False runs the Video setter, which also clears BImage. A static that is
            ' not showing video therefore starts each texture change with no stored video preview.
            If VisElement.Tag.ClassName = "SStatic" AndAlso Not VisElement.Tag.Video Then
                VisElement.Tag.Video = False
            End If

            ' "none" resets the control to plain gray with a 1024x768 size limit and records
            ' "none". The image is dropped rather than disposed.
            If value = "none" Then
                ' Split(...)(0) is the text before the first underscore, so a tab page named
                ' "ispage_tab1" gives "ispage". Pages ignore "none" entirely and keep both their
                ' look and Texture_.
                If Split(VisElement.Name, "_")(0) <> "ispage" Then
                    VisElement.BackgroundImage = Nothing
                    VisElement.BackColor = Color.Gray
                    VisElement.MaximumSize = New Size(1024, 768)
                Else
                    Exit Property
                End If
                Texture_ = "none"
                Exit Property
            Else
                ' Every value other than "none" makes the background transparent before any file
                ' is checked. This happens even when a later step exits without loading anything.
                VisElement.BackColor = Color.Transparent
            End If


            ' A texture that has a .ogm or .seq file is a video. Only SStatic accepts one: it
            ' shows BImage if set, otherwise FormSelectTexture.ScreenVideo, and marks Video True.
            ' Other classes return at once with Texture_ unchanged.
            If IO.File.Exists(FormMain.PathConfigure & "\" & value & ".ogm") Then
                If VisElement.Tag.ClassName = "SStatic" Then
                    Texture_ = value
                    ' IIf is a function, so both branches are evaluated and
                    ' FormSelectTexture.ScreenVideo is read even when BImage is used. The Object
                    ' result is then assigned to BackgroundImage.
                    VisElement.BackgroundImage = IIf(Not VisElement.Tag.BImage Is Nothing, VisElement.Tag.BImage, FormSelectTexture.ScreenVideo)
                    VisElement.Tag.Video = True
                Else
                    Exit Property
                End If
                Exit Property
            ElseIf IO.File.Exists(FormMain.PathConfigure & "\" & value & ".seq") Then
                If VisElement.Tag.ClassName = "SStatic" Then
                    Texture_ = value
                    VisElement.BackgroundImage = IIf(Not VisElement.Tag.BImage Is Nothing, VisElement.Tag.BImage, FormSelectTexture.ScreenVideo)
                    VisElement.Tag.Video = True
                Else
                    Exit Property
                End If
                Exit Property
            End If

            ' The eight edge and corner pieces a nine-part texture needs, as name suffixes
            ' appended to the texture path. The _back interior piece is optional and is checked
            ' separately.
            Dim partFiles As String() = New String() {"_lt.bmp", "_b.bmp", "_rt.bmp", "_r.bmp", "_l.bmp", "_lb.bmp", "_t.bmp", "_rb.bmp"}

            Dim file As String
            Dim need As Boolean = False
            Select Case VisElement.Tag.ClassName
                Case "SList", "SFrame" 'Если класс выбранного элемента SList или SFrame
                    need = True
                    ' Files are checked in partFiles order. The first missing one triggers
                    ' ErrorNoTexture and ends the setter before any image is loaded or anything is
                    ' recorded.
                    For Each file In partFiles
                        If Not IO.File.Exists(FormMain.PathConfigure & "\" & value & file) Then
                            'Если файла нет, то выводим сообщение и прерываем процедуру назначения текстуры элеимента 
                            ErrorNoTexture(value, VisElement.Tag.ClassName)
                            need = False 'Прерываем назначение текстуры
                            Exit Property
                        End If
                    Next
                    If need Then 'Назначем текстуру
                        ' Each piece is loaded from disk on every call. Image.FromFile keeps its
                        ' source file open until the image is disposed, which is why all the
                        ' pieces are disposed below.
                        Dim bf As Bitmap, g As Graphics, bImgback As Image, bImgBottom As Image, bImgTop As Image, bImgLeftTop As Image, bImgLeft As Image, bImgRight As Image, bImgLeftBottom As Image, bImgRightBottom As Image, bImgRightTop As Image
                        bImgLeftTop = Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & value & "_lt.bmp"))
                        bImgBottom = Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & value & "_b.bmp"))
                        bImgLeft = Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & value & "_l.bmp"))
                        bImgLeftBottom = Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & value & "_lb.bmp"))
                        bImgRight = Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & value & "_r.bmp"))
                        bImgRightBottom = Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & value & "_rb.bmp"))
                        bImgRightTop = Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & value & "_rt.bmp"))
                        bImgTop = Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & value & "_t.bmp"))
                        ' Without _back nothing is drawn inside the border. The new 32-bit bitmap
                        ' starts fully transparent, so the interior stays see-through.
                        If IO.File.Exists(FormMain.PathConfigure & "\" & value & "_back.bmp") Then
                            bImgback = Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & value & "_back.bmp"))
                        End If
                        ' The canvas takes the control's current size. This is why the size setter
                        ' must reapply the texture after every resize.
                        bf = New Bitmap(CInt(VisElement.Width), CInt(VisElement.Height))
                        g = Graphics.FromImage(bf)
                        g.DrawImage(bImgLeftTop, New Rectangle(0, 0, bImgLeftTop.Width, bImgLeftTop.Height))

                        Dim y As Integer = bImgLeftTop.Height
                        Dim x As Integer
                        ' The top edge is tiled from the right side of the _lt corner. A tile that
                        ' would reach into the _rt corner is drawn into a narrower rectangle, and
                        ' DrawImage scales it into that width. Example: width 100, _lt 10, _t 30,
                        ' _rt 10 gives tiles at 10–40 and 40–70, then one squeezed to 70–90.
                        For x = bImgLeftTop.Width To bf.Width Step bImgTop.Width
                            If x + bImgTop.Width > bf.Width - bImgRightTop.Width Then
                                g.DrawImage(bImgTop, New Rectangle(x, 0, bImgTop.Width - (x + bImgTop.Width - (bf.Width - bImgRightTop.Width)), bImgTop.Height))
                                Exit For
                            Else
                                g.DrawImage(bImgTop, New Rectangle(x, 0, bImgTop.Width, bImgTop.Height))
                            End If
                        Next
                        ' Corners are drawn after the edges they bound, so a tile that overruns is
                        ' covered by the corner.
                        g.DrawImage(bImgRightTop, New Rectangle(bf.Width - bImgRightTop.Width, 0, bImgRightTop.Width, bImgRightTop.Height))
                        ' Rows start below the _lt corner and advance by the height of the _back
                        ' tile, or of the _l tile when there is no _back. So _back sets the
                        ' vertical pitch of both side edges and of the fill.
                        For y = y To bf.Height - bImgLeftBottom.Height Step If(bImgback Is Nothing, bImgLeft.Height, bImgback.Height)
                            ' The bottom-most row can run past the canvas. Both side tiles are
                            ' then drawn shorter, so they end exactly at the bitmap's bottom, with
                            ' the _l height used as the basis for both sides. Example: height 100,
                            ' _l 40, start 10 gives rows at 10 and 50; the row at 90 is drawn 10
                            ' high. The _lb corner is drawn over it later.
                            If y + bImgLeft.Height > bf.Height Then
                                g.DrawImage(bImgLeft, New Rectangle(0, y, bImgLeft.Width, bImgLeft.Height - (y + bImgLeft.Height - bf.Height)))
                                g.DrawImage(bImgRight, New Rectangle(bf.Width - bImgRight.Width, y, bImgRight.Width, bImgLeft.Height - (y + bImgLeft.Height - bf.Height)))
                            Else
                                g.DrawImage(bImgLeft, New Rectangle(0, y, bImgLeft.Width, bImgLeft.Height))
                                g.DrawImage(bImgRight, New Rectangle(bf.Width - bImgRight.Width, y, bImgRight.Width, bImgRight.Height))
                            End If
                            If Not bImgback Is Nothing Then
                                ' Interior tiles start at x equal to one _back width and stop at
                                ' the inner edge of the _r piece. The last tile is drawn narrower,
                                ' the same way as on the top edge.
                                For x = bImgback.Width To bf.Width Step bImgback.Width
                                    If x + bImgback.Width > bf.Width - bImgRight.Width Then
                                        g.DrawImage(bImgback, New Rectangle(x, y, bImgback.Width - (x + bImgback.Width - (bf.Width - bImgRight.Width)), bImgback.Height))
                                        Exit For
                                    Else
                                        g.DrawImage(bImgback, New Rectangle(x, y, bImgback.Width, bImgback.Height))
                                    End If
                                Next
                            End If
                        Next
                        g.DrawImage(bImgLeftBottom, New Rectangle(0, bf.Height - bImgLeftBottom.Height, bImgLeftBottom.Width, bImgLeftBottom.Height))
                        ' Bottom edge mirrors the top edge with the _b tile, between the _lb and
                        ' _rb corners.
                        For x = bImgLeftBottom.Width To bf.Width Step bImgBottom.Width
                            If x + bImgBottom.Width > bf.Width - bImgRightBottom.Width Then
                                g.DrawImage(bImgBottom, New Rectangle(x, bf.Height - bImgBottom.Height, bImgBottom.Width - (x + bImgBottom.Width - (bf.Width - bImgRightBottom.Width)), bImgBottom.Height))
                                Exit For

                            Else
                                g.DrawImage(bImgBottom, New Rectangle(x, bf.Height - bImgBottom.Height, bImgBottom.Width, bImgBottom.Height))
                            End If
                        Next

                        g.DrawImage(bImgRightBottom, New Rectangle(bf.Width - bImgRightBottom.Width, bf.Height - bImgRightBottom.Height, bImgRightBottom.Width, bImgRightBottom.Height))
                        ' The control cannot be shrunk below one corner plus one top tile in
                        ' width, plus 1, or below both right corners in height, plus 1. Example:
                        ' _lt 10, _t 30, _rt 10, _rb 10 gives a minimum of 41x21.
                        VisElement.MinimumSize = New Size(bImgLeftTop.Width + bImgTop.Width + 1, bImgRightTop.Height + bImgRightBottom.Height + 1)
                        g.Dispose()
                        ' The Graphics object and every source piece are released once drawing is
                        ' done, freeing the files that Image.FromFile holds open. _back may be
                        ' Nothing, hence the check; the composed bitmap bf is kept.
                        For Each part As Image In New Image() {bImgback, bImgTop, bImgBottom, bImgLeftTop, bImgLeft, bImgRight, bImgLeftBottom, bImgRightBottom, bImgRightTop}
                            If part IsNot Nothing Then part.Dispose()
                        Next
                        ' The new bitmap is installed before the old one is disposed, so the
                        ' control never holds a disposed background.
                        Dim oldBitmap As Image = VisElement.BackgroundImage
                        VisElement.BackgroundImage = bf
                        If oldBitmap IsNot Nothing Then oldBitmap.Dispose()
                        ' CorrectSize makes the control match its bitmap. Here that is the
                        ' control's own current size, because the canvas was created from it.
                        CorrectSize(VisElement)
                        Texture_ = value
                        Exit Property
                    End If
                    Exit Select
                Case "SButton", "STabButton", "SCheckBox"
                    need = True
                    ' A button or tab button that has a user texture takes its image from
                    ' FormMain.SetButtonImg with state "e". Texture_ then holds a display label
                    ' instead of a file name. SCheckBox never takes this path.
                    If (VisElement.Tag.ClassName = "SButton" Or VisElement.Tag.ClassName = "STabButton") AndAlso VisElement.Tag.UserTexture Then
                        FormMain.SetButtonImg(VisElement, "e")
                        Texture_ = "(Расширенный выбор)"
                        Exit Property
                    End If
                    ' Button-like textures need four state images: the base name plus _d, _e, _h
                    ' and _t. All must exist, even though only _e (and for checkboxes also _h and
                    ' _t) is loaded here.
                    partFiles = New String() {"_d.bmp", "_e.bmp", "_h.bmp", "_t.bmp"}
                    For Each file In partFiles
                        If Not IO.File.Exists(FormMain.PathConfigure & "\" & value & file) Then
                            'Если файла нет, то выводим сообщение и прерываем процедуру назначения текстуры элеимента 
                            ErrorNoTexture(value, VisElement.Tag.ClassName)
                            need = False 'Прерываем назначение текстуры
                            Exit Property
                        End If
                    Next
                    If VisElement.Tag.ClassName = "SCheckBox" Then
                        ' Outside project type "COP", a checkbox may use only the default checker
                        ' texture. Any other choice is recorded back as that default and reported,
                        ' and no images are loaded.
                        If FormMain.ProjectType <> "COP" And Not value = "ui_common\ui_checker" Then
                            Texture_ = "ui_common\ui_checker"
                            MsgBox("Элемент CheckBox поддерживает выбор текстуры только в проектах для Зов Припяти.", MsgBoxStyle.Information)

                            Exit Property
                        End If
                        ' The three state images are kept on the SCheckBox wrapper, and _e is
                        ' shown on the control's first child. SCheckBox.size reads its size from
                        ' that same child, so Controls(0) must exist before this runs; the
                        ' SCheckBox constructor ensures that order.
                        Dim img_e As Image, img_h As Image, img_t As Image
                        img_e = Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & value & "_e.bmp"))
                        img_h = Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & value & "_h.bmp"))
                        img_t = Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & value & "_t.bmp"))
                        With VisElement.Tag
                            .img_e = img_e
                            .img_h = img_h
                            .img_t = img_t
                        End With
                        VisElement.Controls(0).BackgroundImage = img_e
                    Else
                        ' Plain buttons show their _e image as the background. CorrectSize then
                        ' makes the button exactly as large as that image whenever a project is
                        ' loaded.
                        VisElement.BackgroundImage = Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & value & "_e.bmp"))
                        CorrectSize(VisElement)
                    End If
                    Texture_ = value
                    Exit Property
                ' Line elements are built from three pieces: _b at the start, _back repeated, and
                ' _e at the end. SSpinNum and STrackBar override texture, so in practice only
                ' SEditBox reaches this branch.
                Case "SEditBox", "SSpinNum", "STrackBar"
                    need = True
                    partFiles = New String() {"_b.bmp", "_back.bmp", "_e.bmp"}
                    For Each file In partFiles
                        If Not IO.File.Exists(FormMain.PathConfigure & "\" & value & file) Then
                            'Если файла нет, то выводим сообщение и прерываем процедуру назначения текстуры элеимента 
                            ErrorNoTexture(value, VisElement.Tag.ClassName)
                            need = False 'Прерываем назначение текстуры
                            Exit Property
                        End If
                    Next
                    If need Then 'Назначем текстуру
                        ' SetTextureToLineElement composes the strip at the control's current
                        ' width. CorrectSize afterwards sets the height to the _back height.
                        SetTextureToLineElement(VisElement, Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & value & "_b.bmp")), Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & value & "_back.bmp")), Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & value & "_e.bmp")))
                        Texture_ = value
                        CorrectSize(VisElement)
                        Exit Property
                    End If
                    Exit Select
                Case "SFrameLine"
                    need = True
                    partFiles = New String() {"_b.bmp", "_back.bmp", "_e.bmp"}
                    For Each file In partFiles
                        If Not IO.File.Exists(FormMain.PathConfigure & "\" & value & file) Then
                            'Если файла нет, то выводим сообщение и прерываем процедуру назначения текстуры элеимента 
                            ErrorNoTexture(value, VisElement.Tag.ClassName)
                            need = False 'Прерываем назначение текстуры
                            Exit Property
                        End If
                    Next
                    If need Then 'Назначем текстуру
                        Dim imB As Image = Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & value & "_b.bmp")), imback As Image = Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & value & "_back.bmp")), imE As Image = Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & value & "_e.bmp"))
                        ' A horizontal frame line is built like an edit box. A vertical one stacks
                        ' _b on top, repeats _back downward and draws _e at the bottom, on a
                        ' canvas as wide as _back and as tall as the control.
                        If VisElement.Tag.orientation = UserProgressBar.OrientationEnum.Horisontal Then
                            SetTextureToLineElement(VisElement, imB, imback, imE)
                        Else
                            Dim bm As New Bitmap(imback.Width, VisElement.Height)
                            Dim gf As Graphics = Graphics.FromImage(bm)
                            Dim y As Integer
                            gf.DrawImage(imB, New Rectangle(0, 0, imB.Width, imB.Height))
                            ' The vertical tiles are not shortened. The last _back may run past
                            ' the canvas and is cut off by the bitmap edge, and _e is drawn over
                            ' the end. Example: height 100, _b 10, _back 20, _e 10 puts tiles at
                            ' 10, 30, 50, 70 and 90, then _e at 90–100.
                            For y = imB.Height To bm.Height Step imback.Height
                                gf.DrawImage(imback, New Rectangle(0, y, imback.Width, imback.Height))
                            Next
                            gf.DrawImage(imE, New Rectangle(0, bm.Height - imE.Height, imE.Width, imE.Height))
                            ' A vertical line cannot be made shorter than its two end pieces plus
                            ' 1, or narrower than _b.
                            VisElement.MinimumSize = New Size(imB.Width, imB.Height + imE.Height + 1)
                            VisElement.BackgroundImage = bm
                        End If
                        Texture_ = value
                        CorrectSize(VisElement)
                    End If
                Case "SProgressBar"
                    ' A progress bar uses one plain .bmp as its fill image. Image.FromFile throws
                    ' if the file is missing, and Texture_ is then left as it was.
                    Dim im As Image = Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & value & ".bmp"))
                    VisElement.ProgressTexture = im
                    ' The bar cannot be made larger than its texture. The SProgressBar constructor
                    ' then sizes it to exactly that texture.
                    VisElement.MaximumSize = im.Size
                    Texture_ = value
                Case Else
                    ' Every other class, SStatic included, uses a single .bmp. A missing file ends
                    ' the setter silently, and the control is left with only the transparent
                    ' background set above.
                    Dim texturePath As String = FormMain.PathConfigure & "\" & value & ".bmp"
                    If Not IO.File.Exists(texturePath) Then
                        Exit Property
                    End If
                    VisElement.BackgroundImage = Image.FromFile(GdiPath(texturePath))
                    ' Each change of BackgroundImageLayout makes the control redraw the new image.
                    ' The saved layout is restored at the end, so a static's Stretch choice is
                    ' kept.
                    Dim il As ImageLayout = VisElement.BackgroundImageLayout
                    VisElement.BackgroundImageLayout = ImageLayout.None
                    VisElement.BackgroundImageLayout = ImageLayout.Stretch
                    VisElement.BackgroundImageLayout = il
                    Texture_ = value
            End Select

        End Set
    End Property
    ''' <summary>
    ''' Builds the missing-texture message from the element class. It lists the suffix files that
    ''' the setter requires for that class, each appended to the requested texture name.
    ''' </summary>
    Private Sub ErrorNoTexture(texture As String, ElName As String)
        Dim words As String()
        Dim message As New System.Text.StringBuilder
        ' Mid from position 2 drops the leading "S", so "SEditBox" becomes "EditBox". That short
        ' name selects the suffix list and also appears in the message text.
        Dim ElemName As String = Mid(ElName, 2, ElName.Length)
        If ElemName = "Button" Or ElemName = "TabButton" Or ElemName = "CheckBox" Then
            words = New String() {"_d", "_e", "_h", "_t"}
        ElseIf ElemName = "List" Or ElemName = "Frame" Then
            words = New String() {"_lt", "_b", "_rt", "_r", "_l", "_lb", "_t", "_rb"}
        ElseIf ElemName = "EditBox" Or ElemName = "FrameLine" Then
            words = New String() {"_b", "_back", "_e"}
        ElseIf ElemName = "TabControl" Then
            words = New String() {"_b", "_back", "_e", "_middle"}
        End If
        message.AppendLine("Не найдена текстура " & texture & ". Текстура для элемента " & ElemName & " должна содержать следующие текстуры:")
        For Each word In words
            message.AppendLine(texture & word)
        Next
        ' The box caption is Texture_, which at this point is still the texture in effect before
        ' the failed change.
        MsgBox(message.ToString(), MsgBoxStyle.Critical, Texture_)

    End Sub
#Region "Общие параметры элемента"
    ''' <summary>
    ''' Overridable: SStatic moves its text onto a label, and most other classes hide this property
    ''' and only store the value.
    ''' </summary>
    <Category("Параметры текста")> _
    <DisplayName("Text")> _
    <Description("Текст на элементе")> _
    Public Overridable Property text() As String
        Get
            Return VisElement.Text
        End Get
        Set(ByVal value As String)
            VisElement.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Overridable: SStatic applies the color to its label, and classes without visible text only
    ''' store it.
    ''' </summary>
    <Category("Параметры текста")> _
  <Description("Цвет текста на элементе")> _
  <Editor(GetType(ColorEditor), GetType(UITypeEditor))> _
  <DisplayName("TextColor")> _
    Public Overridable Property TextColor() As String
        Get
            Return ColorString
        End Get
        Set(ByVal value As String)
            ColorString = value
            ' Only the part before the first ";" is used. "215,195,170;x" gives red 215, green 195
            ' and blue 170, at full opacity. The strings are converted to integers when FromArgb
            ' is called late-bound; fewer than three numbers makes the indexing throw.
            Dim cs As String() = value.Split(";")(0).Split(",")
            VisElement.ForeColor = Color.FromArgb(255, cs(0), cs(1), cs(2))
        End Set
    End Property
    Private ColorString As String
    ''' <summary>
    ''' Exposes the underlying control to code outside the wrapper. AnimEditor and the tab classes
    ''' use it to reach a page's Panel.
    ''' </summary>
    Public Function ClassObj() As Object
        Return VisElement
    End Function
    ''' <summary>
    ''' Selected from FontsList. For SList it also derives ItemHeight from the digits in the font
    ''' name.
    ''' </summary>
    <DisplayName("TextFont")> _
  <TypeConverter(GetType(FontsList))> _
  <Category("Параметры текста")> _
  <DefaultValue("letterica16")> _
  <Description("Шрифт текста.")> _
    Public Overridable Property TextFont() As String
        Get
            Return FontName
        End Get
        Set(ByVal value As String)
            FontName = value
            If VisElement.Tag.ClassName = "SList" Then
                'Set ItemHeight
                Dim listheight As String() = {"19", "22", "50", "32", "16", "18", "25"}
                For Each key In listheight
                    ' InStr returns the 1-based position, so "> 1" requires the digits to appear
                    ' after the first character. The keys are tried in list order and the first
                    ' match wins: "letterica18" fails on 19, 22, 50, 32 and 16, then matches 18.
                    If (InStr(value, key) > 1) Then
                        VisElement.Tag.ItemHeight = CInt(key)
                        Exit For
                    End If

                Next

            End If
        End Set
    End Property

    ''' <summary>
    ''' Constructors often assign this field directly, which skips the SList item-height step.
    ''' SList's own constructor uses the TextFont property instead, so it gets its ItemHeight.
    ''' </summary>
    Private FontName As String = Nothing
    ''' <summary>
    ''' Holds the callback names as one bracketed string, such as "[BUTTON_CLICKED]". Classes
    ''' without events override it to return "[]".
    ''' </summary>
    <DisplayName("Callbacks") _
    , Description("События, которые будут назначены элементу") _
    , Editor(GetType(PropEditorCallbacks), GetType(UITypeEditor)) _
    , Bindable(True)> _
    Public Overridable Property callbacks() As String
        Get
            Return CallbacksList
        End Get
        Set(ByVal value As String)
            CallbacksList = value
        End Set
    End Property

    Private CallbacksList As String
    Public Class PropEditorCallbacks
        Inherits System.Drawing.Design.UITypeEditor

        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        End Function
        ''' <summary>
        ''' As with the other editors, the incoming value is not given to the form. Whatever the
        ''' form last held is returned and becomes the new callbacks string.
        ''' </summary>
        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
            FormSelectCallbacks.ShowDialog()
            Return FormSelectCallbacks.SelectedValue

        End Function

    End Class


#End Region

    ''' <summary>
    ''' Runs only once a project is loaded, so elements created while a project is being opened keep
    ''' the size they are given. Writing the control's own Size does not go through the wrapper's
    ''' size setter, so the texture is not rebuilt again.
    ''' </summary>
    Private Sub CorrectSize(ByVal element As Object)
        If Not FormMain.ProjectLoaded Then Exit Sub
        element.Size = element.BackgroundImage.Size
    End Sub

    ''' <summary>
    ''' Builds a one-row strip as wide as the control and as tall as _back: _b at the left, _back
    ''' tiled, and _e at the right. The last tile is drawn narrower so it ends where _e starts.
    ''' Example: width 200, _b 8, _back 50, _e 8 gives tiles at 8–58, 58–108 and 108–158, then
    ''' 158–192 squeezed, and _e at 192–200.
    ''' </summary>
    Public Sub SetTextureToLineElement(ByVal element As Control, ByVal img_b As Image, ByVal img_back As Image, ByVal img_e As Image)
        Dim bm As New Bitmap(VisElement.Width, img_back.Height)
        Dim g As Graphics = Graphics.FromImage(bm)
        Dim x As Integer
        g.DrawImage(img_b, New Rectangle(0, 0, img_b.Width, img_b.Height))
        For x = img_b.Width To bm.Width Step img_back.Width
            If x + img_back.Width > bm.Width - img_e.Width Then
                g.DrawImage(img_back, New Rectangle(x, 0, img_back.Width - (x + img_back.Width - (bm.Width - img_e.Width)), img_back.Height))
                Exit For
            Else
                g.DrawImage(img_back, New Rectangle(x, 0, img_back.Width, img_back.Height))
            End If
        Next
        g.DrawImage(img_e, New Rectangle(bm.Width - img_e.Width, 0, img_e.Width, img_e.Height))
        ' The minimum height is the _back height, and the minimum width is both end pieces plus 1
        ' (17 in the example above).
        VisElement.MinimumSize = New Size(img_b.Width + img_e.Width + 1, img_back.Height)
        VisElement.BackgroundImage = bm
    End Sub

    ''' <summary>
    '''  ///////////////////////////////////////////////////////////////////////
    '''  SStatic part
    ''' ///////////////////////////////////////////////////////////
    ''' </summary>
    <TypeConverterAttribute(GetType(ExpandableObjectConverter))> _
    Public Class SStatic
        Inherits Elements

        ''' <summary>
        ''' Created on the first write to text, together with its mouse handlers. Nothing before
        ''' that first write puts a label on the panel.
        ''' </summary>
        Public LabelOnStatic As Windows.Forms.Label
        Private TextPos As Point
        ''' <summary>
        ''' The tab control that owns this static when it is a tab page. STabButton passes it in
        ''' through FormMain.AddElement; a standalone static keeps Nothing.
        ''' </summary>
        Public TabControlObj As Object
        ''' <summary>
        ''' The Tag is set before any property, because the texture setter called here reads
        ''' Tag.ClassName. The remaining assignments give the defaults: no texture, a gray
        ''' background, a 1024x768 size limit, and wrapping and stretching on.
        ''' </summary>
        Public Sub New(ByVal id_name As String, ByVal owner As Object, ByVal pos As Point, Optional ByVal IsMain As Boolean = False, Optional ByVal TabControl As Object = Nothing)
            VisElement = New Panel
            VisElement.Tag = Me
            ' If the owner is not larger than a fresh Panel, the panel is shrunk to 10 px less
            ' than the owner in that direction.
            If VisElement.Width >= owner.Width Then
                VisElement.Width = owner.Width - 10
            End If
            If VisElement.Height >= owner.height Then
                VisElement.Height = owner.height - 10
            End If
            Me.point = pos
            Me.name = id_name
            ' "none" makes the panel gray and records "none". A page is only renamed "ispage_..."
            ' later, by its tab button, so this default still applies to pages.
            texture = "none"
            FontName = "letterica16"
            callbacks = "[]"
            ' No label exists yet, so the color string is only stored. The text setter reapplies
            ' it when it creates the label.
            TextColor = "215,195,170"
            complex_mode = True
            stretch = True
            la_alpha = True
            la_texture = True
            la_text = True
            la_cyclic = True
            light_anim = "none"
            With VisElement
                .Name = name
                .BackColor = Color.Gray
                .MaximumSize = New Size(1024, 768)
            End With
            owner.Controls.Add(VisElement)
            TabControlObj = TabControl
            Dim m As New Moving(owner)
            m.add(VisElement)
        End Sub

        ''' <summary>
        ''' Marks a static whose texture is a video file. Writing False also clears BImage.
        ''' </summary>
        Private _Video As Boolean
        <Browsable(False)> Public Property Video As Boolean
            Get
                Return _Video
            End Get
            Set(ByVal value As Boolean)
                _Video = value
                If value = False Then
                    BImage = Nothing
                End If
            End Set
        End Property


        ''' <summary>
        ''' The preview image shown for a video texture. When it is Nothing, the texture setter uses
        ''' FormSelectTexture.ScreenVideo instead.
        ''' </summary>
        Private _Video_image As System.Drawing.Image
        <Browsable(False)> _
        Public Property BImage() As Image
            Get
                Return _Video_image
            End Get
            Set(ByVal Value As Image)
                _Video_image = Value
            End Set
        End Property


#Region "Параметры текста"

        <DisplayName("Text")> _
    <Description("Текст на элементе")> _
    <Category("Параметры текста")> _
        Public Overrides Property text() As String
            Get
                ' The SStatic text lives on LabelOnStatic. Without a label it reads as empty; the
                ' first write creates the label.
                If LabelOnStatic IsNot Nothing Then
                    Return LabelOnStatic.Text
                Else
                    Return ""
                End If
            End Get
            Set(ByVal value As String)
                If LabelOnStatic Is Nothing Then
                    ' The label sizes itself to its text, lets the panel's background show
                    ' through, and shares the panel's context menu. Right-clicking the text
                    ' therefore offers the same menu as the panel.
                    LabelOnStatic = New Windows.Forms.Label With {.AutoSize = True, .BackColor = Color.Transparent, _
                                                                  .ContextMenuStrip = VisElement.ContextMenuStrip}
                    AddHandler LabelOnStatic.MouseDown, AddressOf LabelOnStatic_MouseDown
                    AddHandler LabelOnStatic.MouseMove, AddressOf LabelOnStatic_MouseMove
                    VisElement.Controls.Add(LabelOnStatic)
                    ' Both setters act on the label once it exists.
                    TextColor = TextColor
                    complex_mode = complex_mode
                End If
                LabelOnStatic.Text = value
            End Set
        End Property
        ''' <summary>
        ''' Overridable, and reported as 0;0 whenever there is no label yet or the static has no
        ''' texture.
        ''' </summary>
        <Description("Координаты расположения текста на элементе Static. Если элемент не имеет текстуры, TextPosition должен быть равен 0;0")> _
        <Category("Параметры текста")> _
        <DisplayName("TextPosition")> _
        Public Overridable Property TextPosition() As Point
            Get
                If LabelOnStatic Is Nothing OrElse VisElement.Tag.texture = "none" Then
                    Return New Point(0, 0)
                Else
                    Return LabelOnStatic.Location
                End If
            End Get
            Set(ByVal value As Point)
                ' Before the first text write there is no label, and the position is dropped
                ' rather than stored.
                If LabelOnStatic Is Nothing Then Exit Property
                ' Without a texture the label stays at 0;0, as the getter reports.
                If VisElement.Tag.texture = "none" Then
                    LabelOnStatic.Location = New Point(0, 0)
                Else
                    LabelOnStatic.Location = value
                End If

            End Set
        End Property


        <Category("Параметры текста")> _
        <DisplayName("TextColor")> _
        <Description("Цвет текста на элементе")> _
        <Editor(GetType(Elements.ColorEditor), GetType(UITypeEditor))> _
        Public Overrides Property TextColor() As String
            Get
                Return ColorString
            End Get
            Set(ByVal value As String)
                ' The string is always kept, so that the text setter can apply it to a label
                ' created later. The color itself is applied only while a label exists.
                ColorString = value
                Dim cs As String() = value.Split(";")(0).Split(",")
                If LabelOnStatic IsNot Nothing Then
                    LabelOnStatic.ForeColor = Color.FromArgb(255, cs(0), cs(1), cs(2))
                End If
            End Set
        End Property
        ''' <summary>
        ''' True caps the label's width at the panel width, so the auto-sized label wraps onto more
        ''' lines. False lets it grow to 5000 px wide. The base size setter refreshes this cap when
        ''' the panel is resized.
        ''' </summary>
        <Category("Параметры текста")> _
  <Description("Если true, то текст на элементе будет автоматически переноситься на следующую строку, если ширина текста превышает ширину элемента")> _
  <DisplayName("complex_mode")> _
        Public Property complex_mode() As Boolean
            Get
                Return complex_mode_
            End Get
            Set(ByVal value As Boolean)
                complex_mode_ = value
                If LabelOnStatic IsNot Nothing Then
                    If value Then
                        LabelOnStatic.MaximumSize = New Size(VisElement.Width, 5000)
                    Else
                        LabelOnStatic.MaximumSize = New Size(5000, 5000)
                    End If
                End If
            End Set
        End Property
        Dim complex_mode_ As Boolean

        <Description("Растянуть текстуру по размеру элемента") _
        , DisplayName("Stretch")> _
       Public Property stretch() As Boolean
            Get
                Return _Stretch
            End Get
            Set(ByVal value As Boolean)
                _Stretch = value
                With VisElement
                    ' IIf returns Object, which is converted back to ImageLayout on assignment.
                    ' Refresh redraws the panel with the new layout at once.
                    .BackgroundImageLayout = IIf(value, ImageLayout.Stretch, ImageLayout.None)
                    .Refresh()
                End With
            End Set
        End Property
        Private _Stretch As Boolean
        <MergableProperty(False) _
        , Editor(GetType(AnimEditor), GetType(UITypeEditor)) _
        , DisplayName("LightAnim") _
        , Description("Анимация элемента")> _
        Public Property light_anim() As String
            Get
                ' Chosen through AnimEditor, which returns "none" for a static without a
                ' background image.
                Return LightAnim_
            End Get
            Set(ByVal value As String)
                LightAnim_ = value
            End Set
        End Property
        Private LightAnim_ As String
        ''' <summary>
        ''' This flag and the three that follow are hidden from the grid and only store values. The
        ''' SStatic constructor sets all four to True.
        ''' </summary>
        <Browsable(False)> Public Property la_alpha() As Boolean
            Get
                Return la_alpha_
            End Get
            Set(ByVal value As Boolean)
                la_alpha_ = value
            End Set
        End Property
        Private la_alpha_ As Boolean
        <Browsable(False)> Public Property la_texture() As Boolean
            Get
                Return la_texture_
            End Get
            Set(ByVal value As Boolean)
                la_texture_ = value
            End Set
        End Property
        Private la_texture_ As Boolean
        <Browsable(False)> Public Property la_text() As Boolean
            Get
                Return la_text_
            End Get
            Set(ByVal value As Boolean)
                la_text_ = value
            End Set
        End Property
        Private la_text_ As Boolean
        <Browsable(False)> Public Property la_cyclic() As Boolean
            Get
                Return la_cyclic_
            End Get
            Set(ByVal value As Boolean)
                la_cyclic_ = value
            End Set
        End Property
        Private la_cyclic_ As Boolean

#End Region

        Public Class AnimEditor
            Inherits System.Drawing.Design.UITypeEditor

            Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
                Return System.Drawing.Design.UITypeEditorEditStyle.Modal
            End Function
            Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
                ' Checks the selected element's control, reached through ClassObj. A static whose
                ' texture is "none" has no background image, so the editor refuses with a message
                ' and returns "none".
                If FormMain.PropertyGrid1.SelectedObject.ClassObj.BackgroundImage Is Nothing Then
                    MsgBox("Свойство LightAnim не доступно, так как элемент не имеет текстуру", MsgBoxStyle.Information)
                    Return "none"
                End If
                FormSelectAnim.ShowDialog()
                Return FormSelectAnim.SelectedValue

            End Function

        End Class

        ''' <summary>
        ''' On a static with no texture, pressing the label first shrinks the panel to the label and
        ''' puts the label at the origin, so the two move as one. A right-click records the panel in
        ''' FormMain.MouseRightClickedElement.
        ''' </summary>
        Private Sub LabelOnStatic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            If VisElement.Tag.texture = "none" Then
                VisElement.Size = LabelOnStatic.Size
                LabelOnStatic.Location = New Point(0, 0)
            End If

            If e.Button = MouseButtons.Right Then
                FormMain.MouseRightClickedElement = sender.Parent
            End If

            ' The press point is relative to the label. MouseMove measures each drag step from it.
            startX = e.X
            startY = e.Y
        End Sub
        Private startX As Integer
        Private startY As Integer
        ''' <summary>
        ''' Only a left-button drag moves anything. An untextured static is dragged as a whole
        ''' panel, while on a textured one only the label moves inside the panel. Because the moved
        ''' control keeps the press point under the cursor, each step moves by the offset from the
        ''' press point: pressed at (5,5) and moved to (12,8) shifts it by (7,3).
        ''' </summary>
        Private Sub LabelOnStatic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            If e.Button <> MouseButtons.Left Then Exit Sub
            If VisElement.Tag.texture = "none" Then
                sender.Parent.Left = sender.Parent.Left + e.X - startX
                sender.Parent.Top = sender.Parent.Top + e.Y - startY
            Else
                sender.Left = sender.Left + e.X - startX
                sender.Top = sender.Top + e.Y - startY
            End If
        End Sub

        ''' <summary>
        ''' The string the base setters and editors compare against through the late-bound
        ''' Tag.ClassName call. It is resolved on the runtime type of the wrapper.
        ''' </summary>
        Public Function ClassName() As String
            Return "SStatic"
        End Function
    End Class

    ''' <summary>
    ''' ///////////////////////////////////////////////////////////////////////
    ''' SButton part
    ''' ///////////////////////////////////////////////////////////
    ''' </summary>
    <TypeConverterAttribute(GetType(ExpandableObjectConverter))> _
    Partial Public Class SButton
        Inherits Elements

        Public Sub New(ByVal id_name As String, ByVal owner As Object, ByVal pos As Point, ByVal IsRadio As Boolean)
            ' A radio button is a RadioButton, which Functions.ModingRB skins; any other button is
            ' a flat Button drawn by its texture.
            If IsRadio Then
                VisElement = New RadioButton
            Else
                VisElement = New Button
                With VisElement
                    .BackColor = Color.Transparent
                    .BackgroundImageLayout = ImageLayout.Stretch
                    .FlatStyle = FlatStyle.Flat
                    .FlatAppearance.BorderSize = 0
                    .FlatAppearance.MouseDownBackColor = Color.Transparent
                    .FlatAppearance.MouseOverBackColor = Color.Transparent
                End With
            End If
            ' Name and position are set before the Tag because their setters do not read it. The
            ' texture must follow the Tag, since its setter reads Tag.ClassName.
            name = id_name
            point = pos
            VisElement.Tag = Me
            ' Me is the most-derived object, so a constructing STabButton reaches the base texture
            ' setter with ClassName "STabButton". A constructing SRadioButton reaches its own
            ' override, which only stores the name.
            texture = "ui_common\ui_button_ordinary"
            FontName = "letterica16"
            callbacks = "[BUTTON_CLICKED]"
            TextColor = "255,255,255"
            ' The visible caption starts as the element's name. SRadioButton replaces it
            ' afterwards.
            text = id_name
            HotKey = "none"
            soundclick = "none"
            soundenter = "none"
            owner.Controls.Add(VisElement)
            Dim m As New Moving(owner)
            m.add(VisElement)
        End Sub
#Region "Параметры текста"
        Private TextPos As Point
        <Category("Параметры текста")> _
            <Description("Выравнивание текста на элементе")> _
            <DisplayName("TextAlign")> _
            Public Overridable Property TextAlign() As System.Drawing.ContentAlignment
            Get
                Return VisElement.TextAlign
            End Get
            Set(ByVal value As System.Drawing.ContentAlignment)
                VisElement.TextAlign = value
            End Set
        End Property
        <Category("Параметры текста")> _
          <Description("Координаты расположения текста относительно выбранного выравнивания текста на элементе")> _
            <DisplayName("TextPosition")> _
            Public Overridable Property TextPosition() As Point
            Get
                Return TextPos
            End Get
            Set(ByVal value As Point)
                ' Signed offsets become control padding: positive X pads the left and negative X
                ' pads the right, and Y works the same way for top and bottom. Example: (5,-3)
                ' gives Left 5 and Bottom 3. A fresh Padding is built each time, so the sides not
                ' named are reset to 0.
                TextPos = value
                Dim padd As New Padding
                With padd
                    If value.X > 0 Then
                        .Left = value.X
                    ElseIf value.X < 0 Then
                        .Right = -value.X
                    End If
                    If value.Y > 0 Then
                        .Top = value.Y
                    ElseIf value.Y < 0 Then
                        .Bottom = -value.Y
                    End If

                End With
                VisElement.Padding = padd
            End Set
        End Property
        ''' <summary>
        ''' Sound names chosen through SoundListEditor, with "none" as the constructor default. They
        ''' are stored only.
        ''' </summary>
        Private SoundClick_ As String
        <DisplayName("SoundClick") _
         , Editor(GetType(SoundListEditor), GetType(UITypeEditor)) _
         , Description("Звук, проигрывающийся при нажатии на элемент")> _
        Public Overridable Property soundclick() As String
            Get
                Return SoundClick_
            End Get
            Set(ByVal value As String)
                SoundClick_ = value
            End Set
        End Property
        Private SoundEnter_ As String
        <DisplayName("SoundEnter") _
         , Editor(GetType(SoundListEditor), GetType(UITypeEditor)) _
         , Description("Звук, проигрывающийся при наведении курсора на элемент")> _
        Public Overridable Property soundenter() As String
            Get
                Return SoundEnter_
            End Get
            Set(ByVal value As String)
                SoundEnter_ = value
            End Set
        End Property
        'Class for choosing sounds
        Public Class SoundListEditor
            Inherits System.Drawing.Design.UITypeEditor
            Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
                Return System.Drawing.Design.UITypeEditorEditStyle.Modal
            End Function
            Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
                ' The dialog serves SoundClick and SoundEnter, so it is handed the value being edited.
                FormSelectSound.SelectedValue = value
                FormSelectSound.ShowDialog()
                Return FormSelectSound.SelectedValue
            End Function
        End Class

        Private accept_key As String
        ''' <summary>
        ''' An exclusive drop-down of key names for HotKey. "none" is listed first and is the
        ''' default.
        ''' </summary>
        Public Class KeysList
            Inherits System.ComponentModel.StringConverter
            Private ListValues As String() = New String() {"none", "A", "B", "C", "D", "E", _
                                    "F", "G", "H", "I", "J", "K", _
                                    "L", "M", "N", "O", "P", "Q", _
                                    "R", "S", "T", "U", "V", "W", _
                                    "X", "Y", "Z", _
                                    "NUMPAD0", "NUMPAD1", "NUMPAD2", "NUMPAD3", "NUMPAD4", "NUMPAD5", _
                                    "NUMPAD6", "NUMPAD7", "NUMPAD8", "NUMPAD9", _
                                    "1", "2", "3", "4", "5", _
                                    "6", "7", "8", "9", "0", _
                                    "LEFT", "RIGHT", "UP", "DOWN", _
                                    "INSERT", "HOME", "DELETE", "END", "RETURN", "SPACE", "BACK", "ESCAPE", _
                                    "F1", "F2", "F3", "F4", "F5", "F6", _
                                    "F7", "F8", "F9", "F10", "F11", "F12", "TAB"}

            Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
                Return True
            End Function
            Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
                Return New System.ComponentModel.TypeConverter.StandardValuesCollection(ListValues)
            End Function
            Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
                Return True
            End Function

        End Class
        ''' <summary>
        ''' Stored only, as one of the KeysList names.
        ''' </summary>
        <DisplayName("HotKey") _
    , TypeConverter(GetType(KeysList)) _
    , DefaultValue("none") _
    , Description("Назначение кнопке горячей клавиши. В окне при нажатии назначенной горячей клавиши произойдет событие нажатия кнопки.")> _
        Public Overridable Property HotKey() As String
            Get
                Return accept_key
            End Get
            Set(ByVal value As String)
                accept_key = value
            End Set
        End Property

#End Region
        ''' <summary>
        ''' When True, the base texture setter hands button and tab-button images to
        ''' FormMain.SetButtonImg instead of loading a texture's _e file.
        ''' </summary>
        <Browsable(False)> Private UserTexture_ As Boolean
        <Browsable(False)> Public Overridable Property UserTexture() As Boolean
            Get
                Return UserTexture_
            End Get
            Set(ByVal value As Boolean)
                UserTexture_ = value
            End Set
        End Property
        ''' <summary>
        ''' This string and the three texture_ properties after it are hidden from the grid and only
        ''' store values.
        ''' </summary>
        <Browsable(False)> Public Overridable Property texture_d() As String
            Get
                Return texture_d_
            End Get
            Set(ByVal value As String)
                texture_d_ = value
            End Set
        End Property
        Private texture_d_ As String
        <Browsable(False)> Public Overridable Property texture_e() As String
            Get
                Return texture_e_
            End Get
            Set(ByVal value As String)
                texture_e_ = value
            End Set
        End Property
        Private texture_e_ As String
        <Browsable(False)> Public Overridable Property texture_h() As String
            Get
                Return texture_h_
            End Get
            Set(ByVal value As String)
                texture_h_ = value
            End Set
        End Property
        Private texture_h_ As String
        <Browsable(False)> Public Overridable Property texture_t() As String
            Get
                Return texture_t_
            End Get
            Set(ByVal value As String)
                texture_t_ = value
            End Set
        End Property
        Private texture_t_ As String

        ''' <summary>
        ''' Overridable so that STabButton and SRadioButton report their own class names. The base
        ''' setters use those names for their choices.
        ''' </summary>
        Public Overridable Function ClassName() As String
            Return "SButton"
        End Function
    End Class

    ''' <summary>
    ''' ///////////////////////////////////////////////////////////////////////
    ''' SEditBox part
    ''' ///////////////////////////////////////////////////////////
    ''' </summary>
    <TypeConverterAttribute(GetType(ExpandableObjectConverter))> _
   Public Class SEditBox
        Inherits Elements

        Public Sub New(ByVal id_name As String, ByVal owner As Object, ByVal pos As Point)
            ' Default edit-box textures keyed by FormMain.ProjectType. Only the three keys added
            ' here have an entry.
            Dim texts As New Hashtable
            texts("SHOC") = "ui_common\ui_linetext_e"
            texts("CS") = "ui_common\ui_linetextSmall_e"
            texts("COP") = "ui_actor_multiplayer_game_menu\ui_inGame2_edit_box_1"


            VisElement = New Button
            name = id_name
            VisElement.Tag = Me
            point = New Point(66, 77)
            ' The texture is built first at the Button's default width. Setting the size to 200x23
            ' next makes the size setter rebuild the strip at 200 wide, and CorrectSize then gives
            ' the control the strip's height.
            texture = texts(FormMain.ProjectType)
            size = New Size(200, 23)
            FontName = "letterica18"
            callbacks = "[]"
            TextColor = "255,255,255"
            TextAlign = HorizontalAlignment.Left
            With VisElement
                ' The final location is pos, which replaces the position set a few lines above.
                ' The caption is written on the control directly, because this class's text
                ' property ignores writes.
                .Location = pos
                .Text = name
                .BackColor = Color.Transparent
                .BackgroundImageLayout = ImageLayout.Stretch
                .FlatStyle = FlatStyle.Flat
                .FlatAppearance.BorderSize = 0
                .FlatAppearance.CheckedBackColor = Color.Transparent
                .FlatAppearance.MouseDownBackColor = Color.Transparent
                .FlatAppearance.MouseOverBackColor = Color.Transparent

            End With
            owner.Controls.Add(VisElement)
            Dim m As New Moving(owner)
            m.add(VisElement)
        End Sub

        Private _TextAlign As HorizontalAlignment
        ''' <summary>
        ''' Keeps a HorizontalAlignment for the grid. The Button itself needs a ContentAlignment,
        ''' which GetAlignFromHAlign supplies.
        ''' </summary>
        <Category("Параметры текста")> _
            <Description("Выравнивание текста на элементе")> _
            <DisplayName("TextAlign")> _
            Public Overridable Property TextAlign() As System.Windows.Forms.HorizontalAlignment
            Get
                Return _TextAlign
            End Get
            Set(ByVal value As HorizontalAlignment)
                _TextAlign = value
                VisElement.TextAlign = GetAlignFromHAlign(value)
            End Set
        End Property

        ''' <summary>
        ''' Stored only; nothing in this class applies it to the Button.
        ''' </summary>
        <DisplayName("NumbersOnly") _
    , Category("Параметры текста") _
    , Description("Ввод в текстовое поле только чисел")> _
    Public Property numbers_only() As Boolean
            Get
                Return NumbersOnly
            End Get
            Set(ByVal value As Boolean)
                NumbersOnly = value
            End Set
        End Property
        Private NumbersOnly As Boolean

        ''' <summary>
        ''' Stored only, like password below.
        ''' </summary>
        <DisplayName("max_symb_count") _
        , Category("Параметры текста") _
        , Description("Максимальное колличество символов, которое можно ввести в текстовое поле. Если свойство равно 0, то максимальное колличество символов не ограничено")> _
        Property max_symb_count() As Integer
            Get
                Return max_symb_count_
            End Get
            Set(ByVal Value As Integer)
                max_symb_count_ = Value
            End Set
        End Property
        Private max_symb_count_ As Integer

        <DisplayName("password") _
        , Category("Параметры текста") _
        , Description("Если true, то вводимые в текстовое поле символы будут скрываться знаком звездочки(*), что создаст эффект ввода пароля.")> _
        Property password() As Boolean
            Get
                Return password_
            End Get
            Set(ByVal Value As Boolean)
                password_ = Value
            End Set
        End Property
        Private password_ As Boolean

        ''' <summary>
        ''' Hidden from the grid. Reads always return "." and writes are dropped, so the base and
        ''' constructor code never change the caption through it.
        ''' </summary>
        <Browsable(False)> Public Overrides Property text() As String
            Get
                Return "."
            End Get
            Set(ByVal value As String)
                ' Preventing settings text of element.
            End Set
        End Property

        Public Function ClassName() As String
            Return "SEditBox"
        End Function
    End Class

    ''' <summary>
    ''' ///////////////////////////////////////////////////////////////////////
    ''' SCheckBox part
    ''' ///////////////////////////////////////////////////////////
    ''' </summary>
    <TypeConverterAttribute(GetType(ExpandableObjectConverter))> _
   Public Class SCheckBox
        Inherits Elements

        ''' <summary>
        ''' The three state images are loaded before the Tag is set. Functions.ModingAllCBOnForm
        ''' then runs on the owner before the texture is assigned, and the texture setter's checkbox
        ''' branch writes to VisElement.Controls(0).
        ''' </summary>
        Public Sub New(ByVal id_name As String, ByVal owner As Object, ByVal pos As Point)
            VisElement = New CheckBox
            name = id_name
            Sizable = False
            point = pos
            FontName = "letterica16"
            callbacks = "[BUTTON_CLICKED]"
            text = id_name
            TextColor = "255,255,255"
            owner.Controls.Add(VisElement)
            ' The project type picks the folder and file prefix, and "e", "h" or "t" is appended
            ' for each state. The same choice picks the texture name set below.
            Dim path As String = FormMain.PathConfigure & IIf(FormMain.ProjectType <> "COP", "\ui_common\ui_checker_", "\ui_actor_multiplayer_game_menu\ui_inGame2_checkbox_")

            img_e = Image.FromFile(GdiPath(path & "e.bmp"))
            img_h = Image.FromFile(GdiPath(path & "h.bmp"))
            img_t = Image.FromFile(GdiPath(path & "t.bmp"))
            VisElement.Tag = Me
            Functions.ModingAllCBOnForm(owner)
            texture = IIf(FormMain.ProjectType <> "COP", "ui_common\ui_checker", "ui_actor_multiplayer_game_menu\ui_inGame2_checkbox")
            Dim m As New Moving(owner)
            m.add(VisElement)
        End Sub

        ''' <summary>
        ''' The size always reports the size of the first child's image, and writes are ignored. As
        ''' a result, the base size setter never resizes a checkbox or rebuilds its texture.
        ''' </summary>
        <Browsable(False)> Public Overrides Property size As System.Drawing.Size
            Get
                Return VisElement.Controls(0).BackgroundImage.Size
            End Get
            Set(value As System.Drawing.Size)

            End Set
        End Property
        ''' <summary>
        ''' Filled by the constructor and replaced by the texture setter whenever a new checkbox
        ''' texture is loaded.
        ''' </summary>
        Public img_e As Image
        Public img_h As Image
        Public img_t As Image

        Public Function ClassName() As String
            Return "SCheckBox"
        End Function
    End Class


    ''' <summary>
    ''' ///////////////////////////////////////////////////////////////////////
    ''' STabControl part
    ''' ///////////////////////////////////////////////////////////
    ''' </summary>
    <TypeConverterAttribute(GetType(ExpandableObjectConverter))> _
   Public Class STabControl
        Inherits Elements

        Public Sub New(ByVal id_name As String, ByVal owner As Object, ByVal pos As Point)
            VisElement = New PictureBox
            name = id_name
            VisElement.Tag = Me
            callbacks = "[TAB_CHANGED]"
            ' This runs the base size setter, whose texture step reaches this class's override.
            ' That override only stores the value, so no files are loaded for the tab strip.
            size = New Size(270, 45)
            With VisElement
                .Name = name
                .Location = pos
                .BackColor = Color.White
            End With
            owner.Controls.Add(VisElement)
            ' While a project is loaded, a new tab control gets two tab buttons at x 0 and 116.
            ' Each button's constructor also creates its page. During loading none are added here.
            If FormMain.ProjectLoaded Then
                'Новая кнопка
                FormMain.AddElement("TabButton", VisElement, New Point(0, 0), False, Nothing)
                FormMain.AddElement("TabButton", VisElement, New Point(116, 0), False, Nothing)
            End If
            AddHandler CType(VisElement, PictureBox).LocationChanged, AddressOf tabcontrol_LocationChanged
            AddHandler CType(VisElement, PictureBox).Resize, AddressOf tabcontrol_Resize
            Dim m As New Moving(owner)
            m.add(VisElement)
        End Sub
        'Если таббатон заназначен на форму как элемент, изменять координты индусной форме таббатона при изменении координат таббатона
        Private Sub tabcontrol_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Every child is taken to be a tab button, whose Tag has a tabform page. Each page is
            ' placed just under the tab control: a tab control at (20,30) and 45 high puts its
            ' pages at (20,75).
            For Each form As Control In sender.Controls
                form.Tag.tabform.ClassObj.Location = New Point(sender.Left, sender.Top + sender.Height)

            Next
        End Sub
        'Если таббатон заназначен на форму как элемент, то при изменении ширины таббатона, менять ширину индусной форме таббатона
        Private Sub tabcontrol_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
            ' The pages follow the tab control's width. Their maximum width is raised first so
            ' that the new width is not clipped.
            For Each form As Control In sender.Controls
                form.Tag.tabform.ClassObj.MaximumSize = New Size(sender.Width, 5000)
                form.Tag.tabform.ClassObj.Width = sender.Width
            Next
        End Sub
        ''' <summary>
        ''' Hidden overrides that only store values. Inherited code, such as the size setter's
        ''' texture step, therefore never touches the PictureBox.
        ''' </summary>
        <Browsable(False)> _
        Public Overrides Property text() As String
            Get
                Return _text
            End Get
            Set(ByVal Value As String)
                _text = Value
            End Set
        End Property
        Private _text As String
        <Browsable(False)> _
        Public Overrides Property texture() As String
            Get
                Return _texture
            End Get
            Set(ByVal Value As String)
                _texture = Value
            End Set
        End Property
        Private _texture As String

        <Browsable(False)> _
        Public Overrides Property TextColor() As String
            Get
                Return _TextColor
            End Get
            Set(ByVal Value As String)
                _TextColor = Value
            End Set
        End Property
        Private _TextColor As String

        <Browsable(False)> _
        Public Overrides Property TextFont() As String
            Get
                Return _TextFont
            End Get
            Set(ByVal Value As String)
                _TextFont = Value
            End Set
        End Property
        Private _TextFont As String
        Private transp_ As Boolean

        Public Function ClassName() As String
            Return "STabControl"
        End Function
    End Class

    ''' <summary>
    ''' //////////////////////////////////////////////////////////////////////////////////////////
    ''' STabButton
    ''' /////////////////////////////////////////////////////////////////////////////
    ''' </summary>
    <TypeConverterAttribute(GetType(ExpandableObjectConverter))> _
    Public Class STabButton
        Inherits SButton

        ''' <summary>
        ''' owner is the tab control's control. The button's page is a Static just below the tab
        ''' control, in the tab control's parent, and the new button is the active one.
        ''' </summary>
        Public Sub New(ByVal id_name As String, ByVal owner As Object, ByVal pos As Point)
            ' The base constructor creates a flat Button inside the tab control and sets its
            ' default texture through the button branch. That happens before any page exists.
            MyBase.New(id_name, owner, pos, False)
            TabControlObj = owner
            ' FormMain.AddElement returns the new static. Passing owner as the last argument makes
            ' it the static's TabControlObj.
            tabform = FormMain.AddElement("Static", owner.Parent, New Point(owner.Left, owner.Top + owner.Height), False, owner)
            tabform.ClassObj.ContextMenuStrip = FormMain.ContextMenuTabForm
            tabform.size = New Size(owner.Width, tabform.size.Height)
            ' pagename must be set after tabform, because its setter renames the page. The
            ' "ispage_" prefix makes the base texture setter ignore "none" on pages.
            pagename = "ispage_" & id_name
            ' Moving the page drags the tab control along. The tab control's own LocationChanged
            ' handler in turn places its pages under it.
            AddHandler CType(tabform.ClassObj, Control).LocationChanged, AddressOf tabform_LocationChanged
            AddHandler CType(VisElement, Control).Click, AddressOf TabButton_Click
            ' Calling the handler directly makes the new button the active one, and hides the
            ' pages of its sibling buttons.
            TabButton_Click(VisElement, EventArgs.Empty)
        End Sub

        Private Sub TabButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' Only children whose Tag is an STabButton take part. Every other such button is set
            ' inactive and has its page hidden, and then this button's page is shown.
            For Each btn As Control In TabControlObj.Controls
                If TypeOf btn.Tag Is STabButton AndAlso btn.Tag IsNot Me Then
                    btn.Tag.active = False
                    btn.Tag.tabform.ClassObj.Hide()
                End If
            Next
            active = True
            tabform.ClassObj.Show()
        End Sub

        <Browsable(False)> Public Property tabform As SStatic
            Get
                Return tab_
            End Get
            Set(ByVal value As SStatic)
                tab_ = value
            End Set
        End Property
        Private tab_ As SStatic

        <Browsable(False)> Public Property pagename As String
            Get
                Return pagename_
            End Get
            Set(ByVal value As String)
                pagename_ = value
                tabform.name = pagename
            End Set
        End Property
        Private pagename_ As String
        ''' <summary>
        ''' The tab control's PictureBox, which is the owner passed to the constructor. It is
        ''' scanned on each click and repositioned when the page moves.
        ''' </summary>
        Private TabControlObj As Object
        <Browsable(False)> Public Property active As Boolean
            Get
                Return active_
            End Get
            Set(ByVal value As Boolean)
                active_ = value
            End Set
        End Property
        Private active_ As Boolean

        ''' <summary>
        ''' Renames only the Button. Unlike the base setter, it does not refresh FormMain's element
        ''' browser.
        ''' </summary>
        <Browsable(False)> Public Overrides Property name As String
            Get
                Return VisElement.Name
            End Get
            Set(ByVal value As String)
                VisElement.Name = value
            End Set
        End Property

        Private Sub tabform_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Keeps the tab control directly above its page: a page at (20,75) puts a 45-high tab
            ' control at (20,30). The two location handlers feed each other, but WinForms raises
            ' LocationChanged only on an actual change, so the pair settles.
            TabControlObj.Location = New Point(sender.Left, sender.Top - TabControlObj.Height)
        End Sub
        <Browsable(False)> Public Overrides Property callbacks As String
            Get
                Return _callbacks
            End Get
            Set(ByVal value As String)
                _callbacks = value
            End Set
        End Property
        Private _callbacks As String

        Public Overrides Function ClassName() As String
            Return "STabButton"
        End Function
    End Class

    ''' <summary>
    ''' /////////////////////////////////////////////////////////SRadioGroup part///////////////////////////////////////////
    ''' </summary>
    <TypeConverterAttribute(GetType(ExpandableObjectConverter))> _
   Public Class SRadioGroup
        Inherits Elements

        ''' <summary>
        ''' A gray container for radio buttons. Setting its size goes through the base size setter
        ''' to this class's storing-only texture override, so no files are read.
        ''' </summary>
        Public Sub New(ByVal id_name As String, ByVal owner As Object, ByVal pos As Point)
            VisElement = New PictureBox
            name = id_name
            VisElement.Tag = Me
            callbacks = "[TAB_CHANGED]"
            size = New Size(200, 100)
            With VisElement
                .Location = pos
                .BackColor = Color.Gray
            End With
            owner.Controls.Add(VisElement)
            ' While a project is loaded, two radio buttons are added 25 px apart.
            If FormMain.ProjectLoaded Then
                FormMain.AddElement("RadioButton", VisElement, New Point(0, 0), False, Nothing)
                FormMain.AddElement("RadioButton", VisElement, New Point(0, 25), False, Nothing)

            End If
            Dim m As New Moving(owner)
            m.add(VisElement)
        End Sub
        <Browsable(False)> _
        Public Overrides Property text() As String
            Get
                Return _text
            End Get
            Set(ByVal Value As String)
                _text = Value
            End Set
        End Property
        Private _text As String
        <Browsable(False)> _
        Public Overrides Property texture() As String
            Get
                Return _texture
            End Get
            Set(ByVal Value As String)
                _texture = Value
            End Set
        End Property
        Private _texture As String

        <Browsable(False)> _
        Public Overrides Property TextColor() As String
            Get
                Return _TextColor
            End Get
            Set(ByVal Value As String)
                _TextColor = Value
            End Set
        End Property
        Private _TextColor As String

        <Browsable(False)> _
        Public Overrides Property TextFont() As String
            Get
                Return _TextFont
            End Get
            Set(ByVal Value As String)
                _TextFont = Value
            End Set
        End Property
        Private _TextFont As String
        Private transp_ As Boolean

        Public Function ClassName() As String
            Return "SRadioGroup"
        End Function
    End Class


    ''' <summary>
    ''' ///////////////////////////////////////////////////////////////////////
    ''' SRadioButton part
    ''' ///////////////////////////////////////////////////////////
    ''' always not Sizable
    ''' </summary>
    <TypeConverterAttribute(GetType(ExpandableObjectConverter))> _
   Public Class SRadioButton
        Inherits SButton
        Public img_e As Image
        Public img_h As Image
        Public img_t As Image
        ''' <summary>
        ''' The base constructor creates a RadioButton. Its name and texture assignments reach this
        ''' class's overrides, so no texture files are read for it. The images loaded here, and
        ''' Functions.ModingRB, supply the radio button's appearance.
        ''' </summary>
        Public Sub New(ByVal id_name As String, ByVal owner As Object, ByVal pos As Point)
            MyBase.New(id_name, owner, pos, True)
            VisElement.AutoSize = True
            text = "RadioButton"
            VisElement.Tag = Me
            ' The project type picks the folder, and "e", "h" or "t" is appended for each state
            ' image.
            Dim path As String = FormMain.PathConfigure & IIf(FormMain.ProjectType <> "COP", "\ui_common\ui_radio_", "\ui_actor_multiplayer_game_menu\ui_radio_")

            img_e = Image.FromFile(GdiPath(path & "e.bmp"))
            img_h = Image.FromFile(GdiPath(path & "h.bmp"))
            img_t = Image.FromFile(GdiPath(path & "t.bmp"))
            Functions.ModingRB(VisElement)
        End Sub
        ''' <summary>
        ''' Reports the first child's size, and writes are ignored. The radio button's size is
        ''' therefore never changed through the grid.
        ''' </summary>
        <Browsable(False)> Public Overrides Property size As System.Drawing.Size
            Get
                Return VisElement.Controls(0).Size
            End Get
            Set(value As System.Drawing.Size)

            End Set
        End Property
        ''' <summary>
        ''' Renames only the control, so FormMain's element browser is not refreshed.
        ''' </summary>
        <Browsable(False)> Public Overrides Property name As String
            Get
                Return VisElement.Name
            End Get
            Set(ByVal value As String)
                VisElement.Name = value
            End Set
        End Property
        <Browsable(False)> Public Overrides Property texture() As String
            Get
                Return _texture
            End Get
            Set(ByVal value As String)
                _texture = value
            End Set
        End Property
        Private _texture As String
        <Browsable(False)> Public Overrides Property callbacks As String
            Get
                Return _callbacks
            End Get
            Set(ByVal value As String)
                _callbacks = value
            End Set
        End Property
        Private _callbacks As String
        Public Overrides Function ClassName() As String
            Return "SRadioButton"
        End Function
    End Class

    ''' <summary>
    ''' ///////////////////////////////////////////////////////////////////////
    ''' SFrame part
    ''' ///////////////////////////////////////////////////////////
    ''' </summary>
    <TypeConverterAttribute(GetType(ExpandableObjectConverter))> _
   Public Class SFrame
        Inherits Elements

        ''' <summary>
        ''' The nine-part texture is composed here at the PictureBox's default size, before the
        ''' control is added to its owner. CorrectSize then applies only when a project is loaded.
        ''' </summary>
        Public Sub New(ByVal id_name As String, ByVal owner As Object, ByVal pos As Point)
            VisElement = New PictureBox
            name = id_name
            point = pos
            VisElement.Tag = Me
            VisElement.BackgroundImageLayout = ImageLayout.Stretch
            texture = "ui_common\ui_tablist_textbox"
            owner.Controls.Add(VisElement)
            Dim m As New Moving(owner)
            m.add(VisElement)
        End Sub
        <Browsable(False)> _
        Public Overrides Property text() As String
            Get
                Return _text
            End Get
            Set(ByVal Value As String)
                _text = Value
            End Set
        End Property
        Private _text As String

        <Browsable(False)> _
       Public Overrides Property TextColor() As String
            Get
                Return _TextColor
            End Get
            Set(ByVal Value As String)
                _TextColor = Value
            End Set
        End Property
        Private _TextColor As String

        <Browsable(False)> _
        Public Overrides Property TextFont() As String
            Get
                Return _TextFont
            End Get
            Set(ByVal Value As String)
                _TextFont = Value
            End Set
        End Property
        Private _TextFont As String
        ''' <summary>
        ''' A frame has no events: reads always return "[]" and writes are ignored.
        ''' </summary>
        <Browsable(False)> Public Overrides Property callbacks As String
            Get
                Return "[]"
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Public Function ClassName() As String
            Return "SFrame"
        End Function
    End Class

    ''' <summary>
    ''' ///////////////////////////////////////////////////////////////////////
    ''' SFrameLine part
    ''' ///////////////////////////////////////////////////////////
    ''' </summary>
    <TypeConverterAttribute(GetType(ExpandableObjectConverter))> _
  Public Class SFrameLine
        Inherits Elements

        Public Sub New(ByVal id_name As String, ByVal owner As Object, ByVal pos As Point)
            VisElement = New PictureBox
            name = id_name
            point = pos
            VisElement.Tag = Me
            VisElement.BackgroundImageLayout = ImageLayout.Stretch
            ' The texture setter's SFrameLine branch reads orientation, which is still at its
            ' default value here.
            texture = "ui_common\ui_brokenline"
            owner.Controls.Add(VisElement)
            Dim m As New Moving(owner)
            m.add(VisElement)
        End Sub
        <Description("Ориентация элемента. Горизонтальная или вертикальная")> _
        <DisplayName("Orientation")> _
        Public Property orientation() As UserProgressBar.OrientationEnum
            Get
                Return orientation_
            End Get
            Set(ByVal value As UserProgressBar.OrientationEnum)
                orientation_ = value
            End Set
        End Property
        Private orientation_ As UserProgressBar.OrientationEnum

        <Browsable(False)> Public Overrides Property text() As String
            Get
                Return _text
            End Get
            Set(ByVal Value As String)
                _text = Value
            End Set
        End Property
        Private _text As String

        <Browsable(False)> Public Overrides Property TextColor() As String
            Get
                Return _TextColor
            End Get
            Set(ByVal Value As String)
                _TextColor = Value
            End Set
        End Property
        Private _TextColor As String

        <Browsable(False)> Public Overrides Property TextFont() As String
            Get
                Return _TextFont
            End Get
            Set(ByVal Value As String)
                _TextFont = Value
            End Set
        End Property
        Private _TextFont As String
        <Browsable(False)> Public Overrides Property callbacks As String
            Get
                Return "[]"
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Public Function ClassName() As String
            Return "SFrameLine"
        End Function
    End Class

    ''' <summary>
    ''' SSpinNum
    ''' </summary>
    ''' 
    <TypeConverterAttribute(GetType(ExpandableObjectConverter))> _
 Public Class SSpinNum
        Inherits Elements
        ''' <summary>
        ''' SpinNum exposes UpButton, DownButton and LabelOnSpin. The buttons act on MouseUp, and
        ''' swap to their hover images on enter and back on leave.
        ''' </summary>
        Public Sub New(ByVal id_name As String, ByVal owner As Object, ByVal pos As Point)
            VisElement = New SpinNum
            name = id_name
            point = pos
            VisElement.Tag = Me
            ' The texture setter below ignores the name and always loads the fixed spinner files.
            ' "spin" only triggers that load.
            texture = "spin"
            ' The value is set before IsFloat, so turning IsFloat off sets the step to 1 and
            ' floors the value, 0 here.
            SpinValue = 0
            IsFloat = False

            AddHandler CType(VisElement.UpButton, PictureBox).MouseUp, AddressOf UpButton_Click
            AddHandler CType(VisElement.DownButton, PictureBox).MouseUp, AddressOf DownButton_Click
            AddHandler CType(VisElement.DownButton, PictureBox).MouseEnter, AddressOf DownButton_MouseEnter
            AddHandler CType(VisElement.UpButton, PictureBox).MouseEnter, AddressOf UpButton_MouseEnter
            AddHandler CType(VisElement.UpButton, PictureBox).MouseLeave, AddressOf UpButton_MouseLeave
            AddHandler CType(VisElement.DownButton, PictureBox).MouseLeave, AddressOf DownButton_MouseLeave

            owner.Controls.Add(VisElement)

            Dim m As New Moving(owner)
            m.add(VisElement)
        End Sub
        ''' <summary>
        ''' The name is ignored, and the getter always reports "none". Each call rebuilds the strip
        ''' at the current width and reloads both button images, so the size setter's texture step
        ''' keeps the spinner laid out after a resize.
        ''' </summary>
        <Browsable(False)> Public Overrides Property texture() As String
            Get
                Return "none"
            End Get
            Set(ByVal value As String)
                Dim img As Image = Image.FromFile(GdiPath(FormMain.PathConfigure & "\ui_common\ui_spiner_b.bmp"))
                Dim imback As Image = Image.FromFile(GdiPath(FormMain.PathConfigure & "\ui_common\ui_spiner_back.bmp"))
                Dim imE As Image = Image.FromFile(GdiPath(FormMain.PathConfigure & "\ui_common\ui_spiner_e.bmp"))
                SetTextureToLineElement(VisElement, img, imback, imE)
                Dim imbUp As Image = Image.FromFile(GdiPath(FormMain.PathConfigure & "\ui_common\ui_spiner_button_t_e.bmp"))
                Dim imbDown As Image = Image.FromFile(GdiPath(FormMain.PathConfigure & "\ui_common\ui_spiner_button_b_e.bmp"))
                VisElement.UpButton.Location = New Point(VisElement.Width - imbUp.Width, 0)
                VisElement.DownButton.Location = New Point(VisElement.Width - imbUp.Width, imbUp.Height)
                VisElement.UpButton.BackgroundImage = imbUp
                VisElement.DownButton.BackgroundImage = imbDown
                ' The final button positions are 14 px from the right edge, with the down button
                ' at y 11. The label is capped 15 px short of the width, so it stays clear of the
                ' buttons.
                VisElement.UpButton.Location = New Point(VisElement.Width - 14, 0)
                VisElement.DownButton.Location = New Point(VisElement.Width - 14, 11)
                VisElement.LabelOnSpin.MaximumSize = New Size(VisElement.Width - 15, 23)
            End Set
        End Property

        Private Value_ As Double
        Private AddingValue As Double
        Private IsFloat_ As Boolean
        <Description("Если true - в качестве значения будет число в плавающей точкой, если false - целое число") _
        , DisplayName("IsFloat") _
        , Category("Параметры текста")> _
        Public Property IsFloat() As Boolean
            Get
                Return IsFloat_
            End Get
            Set(ByVal value As Boolean)
                ' Floating mode steps by 0.1 and whole mode steps by 1. Switching to whole mode
                ' floors the current value: 2.7 becomes 2.
                IsFloat_ = value
                If value = True Then
                    AddingValue = 0.1
                Else
                    AddingValue = 1
                    SpinValue = Math.Floor(Value_)
                End If
            End Set
        End Property
        <Browsable(False)> Public Property SpinValue() As Double

            Get
                Return Value_
            End Get
            Set(ByVal value As Double)
                Value_ = value
                ' CStr uses the current culture. A fractional value is shown with "." in any
                ' culture, so 1.5 shows as "1.5". A whole number gets ".0" while IsFloat is on, so 3
                ' shows as "3.0".
                VisElement.LabelOnSpin.Text = IIf(Value_ <> Math.Floor(Value_), CStr(Value_).Replace(",", "."), CStr(Value_) & IIf(IsFloat, ".0", ""))
            End Set
        End Property


        ''' <summary>
        ''' Both buttons go through the SpinValue setter, so the label is refreshed on every step.
        ''' </summary>
        Private Sub UpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            SpinValue = Value_ + AddingValue
        End Sub
        Private Sub DownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            SpinValue = Value_ - AddingValue
        End Sub
        Private Sub UpButton_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' Each hover change disposes the button's current image and loads the other state from
            ' disk. Only one image per button is held at a time.
            If sender.BackgroundImage IsNot Nothing Then sender.BackgroundImage.Dispose()
            sender.BackgroundImage = Image.FromFile(GdiPath(FormMain.PathConfigure & "\ui_common\ui_spiner_button_t_h.bmp"))
        End Sub
        Private Sub DownButton_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If sender.BackgroundImage IsNot Nothing Then sender.BackgroundImage.Dispose()
            sender.BackgroundImage = Image.FromFile(GdiPath(FormMain.PathConfigure & "\ui_common\ui_spiner_button_b_h.bmp"))
        End Sub
        Private Sub UpButton_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If sender.BackgroundImage IsNot Nothing Then sender.BackgroundImage.Dispose()
            sender.BackgroundImage = Image.FromFile(GdiPath(FormMain.PathConfigure & "\ui_common\ui_spiner_button_t_e.bmp"))
        End Sub
        Private Sub DownButton_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If sender.BackgroundImage IsNot Nothing Then sender.BackgroundImage.Dispose()
            sender.BackgroundImage = Image.FromFile(GdiPath(FormMain.PathConfigure & "\ui_common\ui_spiner_button_b_e.bmp"))
        End Sub

        <Browsable(False)> Public Overrides Property text() As String
            Get
                Return _text
            End Get
            Set(ByVal Value As String)
                _text = Value
            End Set
        End Property
        Private _text As String
        <Browsable(False)> Public Overrides Property TextColor() As String
            Get
                Return _TextColor
            End Get
            Set(ByVal Value As String)
                _TextColor = Value
            End Set
        End Property
        Private _TextColor As String
        <Browsable(False)> Public Overrides Property TextFont() As String
            Get
                Return _TextFont
            End Get
            Set(ByVal Value As String)
                _TextFont = Value
            End Set
        End Property
        Private _TextFont As String
        <Browsable(False)> Public Overrides Property callbacks As String
            Get
                Return "[]"
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Public Function ClassName() As String
            Return "SSpinNum"
        End Function
    End Class

    ''' <summary>
    ''' ///////////////////////////////////////////////////////////////////////
    ''' SProgressBar part
    ''' ///////////////////////////////////////////////////////////
    ''' </summary>
    <TypeConverterAttribute(GetType(ExpandableObjectConverter))> _
   Public Class SProgressBar
        Inherits Elements

        Private ProgressValue_ As Integer
        Private MaxValue As Integer
        Private MinValue As Integer
        Private Orientation As UserProgressBar.OrientationEnum
        ''' <summary>
        ''' Min, Max and the value are pushed to UserProgressBar in that order, so 50 lies in 0..100
        ''' when set. The size is read from the texture that the texture setter has just loaded.
        ''' </summary>
        Public Sub New(ByVal id_name As String, ByVal owner As Object, ByVal pos As Point)
            VisElement = New UserProgressBar()
            name = id_name
            point = pos
            VisElement.Tag = Me
            VisElement.WrittenText = UserProgressBar.WTenum.None
            texture = "ui_hud\ui_hud_shk_health"
            Minimum = 0
            Maximum = 100
            text = id_name
            ' Assigning the texture's size runs the size setter, which loads the texture a second
            ' time.
            size = VisElement.ProgressTexture.Size

            ProgressValue = 50
            owner.Controls.Add(VisElement)
            Dim m As New Moving(owner)
            m.add(VisElement)
        End Sub
        <DisplayName("Minimum") _
            , Description("Минимальное значение")> _
        Public Property Minimum() As Integer
            Get
                Return MinValue
            End Get
            Set(ByVal value As Integer)
                MinValue = value
                VisElement.Minimum = value
            End Set
        End Property
        <DisplayName("Maximum") _
            , Description("Максимальное значение")> _
        Public Property Maximum() As Integer
            Get
                Return MaxValue
            End Get
            Set(ByVal value As Integer)
                MaxValue = value
                VisElement.Maximum = MaxValue
            End Set
        End Property
        ''' <summary>
        ''' Written through to the control's CurrentValue. No range check is made here against
        ''' Minimum or Maximum.
        ''' </summary>
        <DisplayName("Value") _
            , Description("Значение")> _
        Public Property ProgressValue() As Integer
            Get
                Return ProgressValue_
            End Get
            Set(ByVal value As Integer)
                ProgressValue_ = value
                VisElement.CurrentValue = value
            End Set
        End Property


        <DisplayName("Orientation") _
        , Description("Ориентация элемента. Горизонтальная или вертикальная")> _
        Public Property ProgressOrientation() As UserProgressBar.OrientationEnum
            Get
                Return Orientation

            End Get
            Set(ByVal value As UserProgressBar.OrientationEnum)
                Orientation = value
                VisElement.ProgressOrientation = Orientation
            End Set
        End Property

        <Browsable(False)> Public Overrides Property text() As String
            Get
                Return _text
            End Get
            Set(ByVal Value As String)
                _text = Value
            End Set
        End Property
        Private _text As String
        <Browsable(False)> Public Overrides Property TextColor() As String
            Get
                Return _TextColor
            End Get
            Set(ByVal Value As String)
                _TextColor = Value
            End Set
        End Property
        Private _TextColor As String
        <Browsable(False)> Public Overrides Property TextFont() As String
            Get
                Return _TextFont
            End Get
            Set(ByVal Value As String)
                _TextFont = Value
            End Set
        End Property
        Private _TextFont As String
        <Browsable(False)> Public Overrides Property callbacks As String
            Get
                Return "[]"
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        Public Function ClassName() As String
            Return "SProgressBar"

        End Function
    End Class

    ''' <summary>
    ''' ///////////////////////////////////////////////////////////////////////
    ''' STrackBar part
    ''' ///////////////////////////////////////////////////////////
    ''' </summary>
    <TypeConverterAttribute(GetType(ExpandableObjectConverter))> _
   Public Class STrackBar
        Inherits Elements
        Private TrackValue_ As Integer
        Private MaxValue As Integer
        Private MinValue As Integer
        ''' <summary>
        ''' TrackValue_ is only stored, and the texture name given here is ignored by this class's
        ''' texture setter.
        ''' </summary>
        Public Sub New(ByVal id_name As String, ByVal owner As Object, ByVal pos As Point)
            VisElement = New TrackBar
            name = id_name
            point = pos
            VisElement.Tag = Me
            texture = "ui_common\ui_slider_e"
            Minimum = 0
            Maximum = 100
            text = id_name
            TrackValue_ = 50
            owner.Controls.Add(VisElement)
            Dim m As New Moving(owner)
            m.add(VisElement)
        End Sub
        <DisplayName("Minimum") _
            , Description("Минимальное значение")> _
        Public Property Minimum() As Integer
            Get
                Return MinValue
            End Get
            Set(ByVal value As Integer)
                MinValue = value
                VisElement.Minimum = value
            End Set
        End Property
        <DisplayName("Maximum") _
            , Description("Максимальное значение")> _
        Public Property Maximum() As Integer
            Get
                Return MaxValue
            End Get
            Set(ByVal value As Integer)
                MaxValue = value
                VisElement.Maximum = MaxValue
            End Set
        End Property
        ''' <summary>
        ''' Passes through to the control's _Step member, and holds no copy of its own.
        ''' </summary>
        <Browsable(False)> Public Property TrackStep() As Single
            Get
                Return VisElement._Step
            End Get
            Set(ByVal value As Single)
                VisElement._Step = value
            End Set
        End Property
        <Browsable(False)> Public Overrides Property texture() As String
            Get
                Return "none"
            End Get
            Set(ByVal value As String)
                ' The project type picks the slider files; the value given is not used. The three
                ' pieces are composed into a strip at the current width.
                Dim path As String = IIf(FormMain.ProjectType = "COP", "ui_actor_hint_wnd\ui_inGame2_opt_slider_bar", "ui_common\ui_slider_e")
                SetTextureToLineElement(VisElement, Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & path & "_b.bmp")), Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & path & "_back.bmp")), Image.FromFile(GdiPath(FormMain.PathConfigure & "\" & path & "_e.bmp")))

            End Set
        End Property
        <Browsable(False)> Public Overrides Property text() As String
            Get
                Return _text
            End Get
            Set(ByVal Value As String)
                _text = Value
            End Set
        End Property
        Private _text As String
        <Browsable(False)> Public Overrides Property TextColor() As String
            Get
                Return _TextColor
            End Get
            Set(ByVal Value As String)
                _TextColor = Value
            End Set
        End Property
        Private _TextColor As String
        <Browsable(False)> Public Overrides Property TextFont() As String
            Get
                Return _TextFont
            End Get
            Set(ByVal Value As String)
                _TextFont = Value
            End Set
        End Property
        Private _TextFont As String
        <Browsable(False)> Public Overrides Property callbacks As String
            Get
                Return "[]"
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Public Function ClassName() As String
            Return "STrackBar"
        End Function

    End Class

    ''' <summary>
    ''' ///////////////////////////////////////////////////////////////////////
    ''' SComboBox part
    ''' ///////////////////////////////////////////////////////////
    ''' </summary>
    ''' 
    <TypeConverterAttribute(GetType(ExpandableObjectConverter))> _
    Public Class SComboBox
        Inherits Elements
        ''' <summary>
        ''' No texture is assigned directly. Reassigning the control's own size at the end runs the
        ''' size setter, whose texture step builds the combo strip, so the Tag must be set before
        ''' that line.
        ''' </summary>
        Public Sub New(ByVal id_name As String, ByVal owner As Object, ByVal pos As Point)
            VisElement = New UserComboBox()
            name = id_name
            point = pos
            FontName = "letterica16"
            TextColor = "255,255,255"
            owner.Controls.Add(VisElement)
            VisElement.Tag = Me
            Dim m As New Moving(owner)
            m.add(VisElement)
            size = VisElement.Size
        End Sub


        Private _Items() As String
        ''' <summary>
        ''' The array is kept for the grid and handed to UserComboBox.AddItems on every assignment.
        ''' </summary>
        <DisplayName("Items") _
        , Description("Список предлагаемых пользователю значений в ComboBox")> _
        Public Property Items() As String()
            Get
                Return _Items
            End Get
            Set(ByVal value As String())
                _Items = value
                VisElement.AddItems(value)
            End Set
        End Property
        <Browsable(False)> Public Overrides Property texture() As String
            Get
                Return "none"
            End Get
            Set(ByVal value As String)
                Dim path As String = FormMain.PathConfigure & "\ui_actor_multiplayer_game_menu\ui_inGame2_combobox_linetext_"
                SetTextureToLineElement(VisElement, Image.FromFile(GdiPath(path & "b.bmp")), Image.FromFile(GdiPath(path & "back.bmp")), Image.FromFile(GdiPath(path & "e.bmp")))
                ' Replaces the minimum size that SetTextureToLineElement just set with a fixed
                ' 21x20.
                VisElement.MinimumSize = New Size(21, 20)
            End Set
        End Property
        <Browsable(False)> Public Overrides Property text() As String
            Get
                Return _text
            End Get
            Set(ByVal Value As String)
                _text = Value
            End Set
        End Property
        Private _text As String
        <Browsable(False)> Public Overrides Property TextFont() As String
            Get
                Return _TextFont
            End Get
            Set(ByVal Value As String)
                _TextFont = Value
            End Set
        End Property
        Private _TextFont As String

        <Browsable(False)> Public Overrides Property callbacks As String
            Get
                Return "[]"
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Public Function ClassName() As String
            Return "SComboBox"
        End Function
    End Class

    ''' <summary>
    ''' ///////////////////////////////////////////////////////////////////////
    ''' SList part
    ''' ///////////////////////////////////////////////////////////
    ''' </summary>
    <TypeConverterAttribute(GetType(ExpandableObjectConverter))> _
    Public Class SList
        Inherits Elements

        ''' <summary>
        ''' The texture is the nine-part SList case, built at the Panel's default size because no
        ''' size is set first. TextFont goes through the property, so the item height becomes 18
        ''' from "letterica18".
        ''' </summary>
        Public Sub New(ByVal id_name As String, ByVal owner As Object, ByVal pos As Point)
            VisElement = New Panel
            name = id_name
            VisElement.Tag = Me
            texture = "ui_common\ui_tablist_textbox"
            callbacks = "[]"
            TextFont = "letterica18"
            TextColor = "216,186,140"
            CanSelect = True
            With VisElement
                .Name = name
                .Location = pos
                .BackColor = Color.Transparent
                .BackgroundImageLayout = ImageLayout.Stretch
            End With
            owner.Controls.Add(VisElement)
            Dim m As New Moving(owner)
            m.add(VisElement)
        End Sub

        Private ShowSelected As Boolean
        <DisplayName("CanSelect") _
       , Description("Определяет, может ли пользователь выбирать элементы списка или список доступен только для просмотра")> _
        Public Property CanSelect() As Boolean
            Get
                Return ShowSelected
            End Get
            Set(ByVal value As Boolean)
                ShowSelected = value
            End Set
        End Property
        Private item_h As Integer
        ''' <summary>
        ''' Written by the TextFont setter from the digits in the font name, and editable in the
        ''' grid afterwards.
        ''' </summary>
        Public Property ItemHeight() As Integer
            Get
                Return item_h
            End Get
            Set(ByVal value As Integer)
                item_h = value
            End Set
        End Property
        <Browsable(False)> Public Overrides Property text() As String
            Get
                Return _text
            End Get
            Set(ByVal Value As String)
                _text = Value
            End Set
        End Property
        Private _text As String

        Public Function ClassName() As String
            Return "SList"
        End Function
    End Class


End Class
