''' <summary>
''' Draws a progress bar into the BackgroundImage of a PictureBox. Each property setter stores its
''' value and calls DrawProgress, which renders the fill and a caption into a new bitmap, swaps it
''' in and disposes the old image. The fill covers the part of the way from Minimum to Maximum. It
''' grows rightward when horizontal and upward from the bottom when vertical. Only these setters
''' call DrawProgress, so changes to Text, Font, ForeColor or Size show up only at the next set.
''' Until then the stretched old bitmap is shown.
''' </summary>
Public Class UserProgressBar
    
    Inherits PictureBox
    ''' <summary>
    ''' Unsigned, as are max and CurVal, so none of the three can be negative.
    ''' </summary>
    Dim min As UInt32
    Dim max As UInt32
    Private CurVal As UInt32
    Private orient As OrientationEnum
    Dim UText As String
    ''' <summary>
    ''' Holds the newest rendered bitmap, which DrawProgress hands over to BackgroundImage.
    ''' </summary>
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
        ' Each setter here already redraws. While Minimum and Maximum are both still 0, the draw
        ' fails and the Try drops it.
        Minimum = 0
        Maximum = 100
        CurrentValue = 0
        ' Assigns the field rather than the property, so no redraw happens until a later setter or
        ' the final call.
        WrText = WTenum.PercentageWithSumbol
        ProgressOrientation = OrientationEnum.Horisontal
        ' The draws before this line use the default PictureBox size, and later draws use 100 by
        ' 23.
        MyClass.Size = New Size(100, 23)
        BackgroundImageLayout = ImageLayout.Stretch
        FillColor = Color.Green
        BackColor = SystemColors.Window
        ' Texture is still Nothing here, so the fill is drawn in FillColor until ProgressTexture is
        ' set.
        FillStyle = FillStyleEnum.Texture
        DrawProgress()
    End Sub
    
    Private Sub DrawProgress()
        ' Any failure leaves the previous background image in place. This includes zero width or
        ' height, and Maximum equal to Minimum, which makes the ratio NaN or infinite for CInt.
        Try
            Pimg = New Bitmap(Width, Height, Imaging.PixelFormat.Format32bppArgb)
            
            
            Gr = Graphics.FromImage(Pimg)
            Gr.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            Gr.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
            
            Dim FillBrush As Brush
            ' Texture style falls back to a solid FillColor brush whenever no texture has been
            ' set.
            If FillStyle = FillStyleEnum.Solid OrElse ProgressTexture Is Nothing Then
                FillBrush = New SolidBrush(FillColor)
            Else
                FillBrush = New TextureBrush(ProgressTexture)
            End If
            Dim rf As Rectangle
            ' The part of the way from Minimum to Maximum, as Double: CurVal 30 of 0 to 100 is 0.3,
            ' and CurVal 20 of 20 to 100 is 0.
            Dim ratio As Double = (CDbl(CurVal) - min) / (CDbl(max) - min)
            If ProgressOrientation = OrientationEnum.Horisontal Then
                ' At 0.3 a Width of 200 gives a 60-pixel fill. Values above Maximum reach past the
                ' bitmap and are clipped.
                rf = New Rectangle(0, 0, CInt(ratio * Width), Height)
            Else
                ' Anchors the fill at the bottom: with a ratio of 0.3 and a Height of 200, the
                ' rectangle starts at y 140 and is 60 pixels tall.
                rf = New Rectangle(0, Height - CInt(ratio * Height), Width, CInt(ratio * Height))
            End If
            Gr.FillRectangle(FillBrush, rf)
            FillBrush.Dispose()
            Dim strText As String = String.Empty
            Select Case WrittenText
                Case WTenum.None
                    strText = String.Empty
                Case WTenum.PartOfOne
                    ' Two decimals in the current culture: 37 of 150 shows as 0,25 in ru-RU.
                    strText = CStr(Math.Round(ratio, 2))
                Case WTenum.Percentage
                    ' CInt rounds halves to even, so a ratio of 0.125 shows as 12.
                    strText = CStr(CInt(ratio * 100))
                Case WTenum.PercentageWithSumbol
                    strText = CStr(CInt(ratio * 100)) + "%"
                Case WTenum.Text
                    ' Uses the control's own Text property. Changing it alone does not trigger a
                    ' redraw.
                    strText = Text
            End Select
            Dim strFormat As New StringFormat
            
            strFormat.Alignment = StringAlignment.Center
            strFormat.LineAlignment = StringAlignment.Center
            If ProgressOrientation = OrientationEnum.Vertical Then
                ' Turns the caption 90 degrees so that it runs along a vertical bar.
                strFormat.FormatFlags = StringFormatFlags.DirectionVertical
            End If
            Dim TextBrush As New SolidBrush(ForeColor)
            Gr.DrawString(strText, Font, TextBrush, New Rectangle(0, 0, Width, Height), strFormat)
            TextBrush.Dispose()
            strFormat.Dispose()
            Gr.Dispose()
          
            ' The old image is disposed only after the new bitmap is assigned, so the control
            ' never points at a disposed image.
            Dim OldImg As Image = BackgroundImage
            BackgroundImage = Pimg
            If OldImg IsNot Nothing Then OldImg.Dispose()
        Catch

        End Try
    End Sub
    
    
   
End Class
