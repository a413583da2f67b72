''' <summary>
''' Draws into a bitmap that becomes BackgroundImage rather than painting in Paint. Every property
''' setter redraws.
''' </summary>
Public Class UserProgressBar
    
    Inherits PictureBox
    Dim min As UInt32
    Dim max As UInt32
    Private CurVal As UInt32
    Private orient As OrientationEnum
    Dim UText As String
    Dim Pimg As Bitmap
    Dim Gr As Graphics
    Dim Fclr As Color
    
    Dim WrText As WTenum
    Dim FS As FillStyleEnum
    Dim Texture As Image
    Public Enum WTenum
        Text
        Percentage
        PercentageWithSumbol
        PartOfOne
        None
    End Enum
    Public Enum OrientationEnum
        Horisontal
        Vertical
    End Enum
    Public Enum FillStyleEnum
        Solid
        Texture
        
    End Enum
    Public Property Minimum() As UInt32
        
        Get
            Return min
        End Get
        Set(ByVal value As UInt32)
            min = value
            DrawProgress()
        End Set
    End Property
    Public Property Maximum() As UInt32
        Get
            Return max
        End Get
        Set(ByVal value As UInt32)
            max = value
            DrawProgress()
        End Set
    End Property
    Public Property CurrentValue() As UInt32
        Get
            Return CurVal
        End Get
        Set(ByVal value As UInt32)
            CurVal = value
            DrawProgress()
        End Set
    End Property
    Public Property ProgressOrientation() As OrientationEnum
        Get
            Return orient
        End Get
        Set(ByVal value As OrientationEnum)
            orient = value
            DrawProgress()
            
        End Set
        
    End Property
    Public Property ProgressTexture() As Image
        Get
            Return Texture
        End Get
        Set(ByVal value As Image)
            Texture = value
            DrawProgress()
        End Set
    End Property
    
    Public Property FillColor() As Color
        Get
            Return Fclr
        End Get
        Set(ByVal value As Color)
            Fclr = value
            DrawProgress()
        End Set
    End Property
    Public Property WrittenText() As WTenum
        Get
            Return WrText
        End Get
        Set(ByVal value As WTenum)
            WrText = value
            DrawProgress()
        End Set
    End Property
    Public Property FillStyle() As FillStyleEnum
        Get
            Return FS
        End Get
        Set(ByVal value As FillStyleEnum)
            FS = value
            DrawProgress()
        End Set
    End Property
    Public Sub New()
        Minimum = 0
        Maximum = 100
        CurrentValue = 0
        ' Set through the field, so this assignment causes no redraw. The final DrawProgress call
        ' covers it.
        WrText = WTenum.PercentageWithSumbol
        ProgressOrientation = OrientationEnum.Horisontal
        MyClass.Size = New Size(100, 23)
        ' Stretch scales the last bitmap after a resize, since resizing does not redraw.
        BackgroundImageLayout = ImageLayout.Stretch
        FillColor = Color.Green
        BackColor = SystemColors.Window
        ' Texture is still Nothing here, so the TextureBrush constructor throws. No fill is drawn
        ' until ProgressTexture is set or FillStyle becomes Solid.
        FillStyle = FillStyleEnum.Texture
        DrawProgress()
    End Sub
    
    Private Sub DrawProgress()
        ' Any failure leaves the previous background image in place. This includes a missing
        ' texture, zero width or height, and Maximum 0, which makes the ratio NaN or infinite for
        ' CInt.
        Try
            Pimg = New Bitmap(Width, Height, Imaging.PixelFormat.Format32bppArgb)
            
            
            Gr = Graphics.FromImage(Pimg)
            Gr.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            Gr.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
            
            Dim FillBrush As Brush
            If FillStyle = FillStyleEnum.Solid Then
                FillBrush = New SolidBrush(FillColor)
            ElseIf ProgressOrientation = OrientationEnum.Horisontal Then
                FillBrush = New TextureBrush(ProgressTexture)
            Else
                FillBrush = New TextureBrush(ProgressTexture)
            End If
            Dim rf As Rectangle
            If ProgressOrientation = OrientationEnum.Horisontal Then
                ' `/` divides as Double, so CurVal 30, Maximum 100 and Width 200 give a 60-pixel
                ' fill. Values above Maximum reach past the bitmap and are clipped.
                rf = New Rectangle(0, 0, CInt(CurVal / max * Width), Height)
            Else
                ' Fills from the bottom up: with Height 100 at 30%, the rectangle starts at y = 70
                ' and is 30 pixels tall.
                rf = New Rectangle(0, Height - CInt(CurVal / max * Height), Width, CInt(CurVal / max * Height))
            End If
            Gr.FillRectangle(FillBrush, rf)
            Dim strText As String = String.Empty
            Select Case WrittenText
                Case WTenum.None
                    strText = String.Empty
                Case WTenum.PartOfOne
                    ' CInt rounds the ratio to the nearest integer, with ties to even, so this
                    ' shows 0 or 1 while CurVal stays within Maximum.
                    strText = CStr(CInt(CurVal / max))
                Case WTenum.Percentage
                    ' For example, 37 of 150 is 24.67, shown as 25.
                    strText = CStr(CInt(CurVal / max * 100))
                Case WTenum.PercentageWithSumbol
                    strText = CStr(CInt(CurVal / max * 100)) + "%"
                Case WTenum.Text
                    strText = Text
            End Select
            Dim strFormat As New StringFormat
            
            strFormat.Alignment = StringAlignment.Center
            strFormat.LineAlignment = StringAlignment.Center
            If ProgressOrientation = OrientationEnum.Vertical Then
                strFormat.FormatFlags = StringFormatFlags.DirectionVertical
            End If
            Gr.DrawString(strText, Font, New SolidBrush(ForeColor), New Rectangle(0, 0, Width, Height), strFormat)
            
          
            BackgroundImage = Pimg
        Catch

        End Try
    End Sub
    
    
   
End Class
