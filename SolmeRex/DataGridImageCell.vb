''' <summary>
''' Grid column that paints each row's cell with the image from theImages at the index held in the
''' cell value.
''' </summary>
Public Class DataGridImageCell
    Inherits DataGridTextBoxColumn

    Public Enum GridImageCellDrawOption
        FitToCell = 0      'image always fills the cell rectangle
        NoResize = 1       'set cell width/height to image width/height
        FitProportionally = 2      'image fits cell, but keeps aspect ratio
    End Enum

    Private theImages1 As ImageList
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Set this before any row with a non-null value is painted. Every value must be a valid index
    ''' into it.
    ''' </summary>
    Public Property theImages() As ImageList
        Get
            theImages = theImages1
        End Get
        Set(ByVal Value As ImageList)
            theImages1 = Value
        End Set
    End Property

    'we only handle Paint for this demo
    Protected Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As System.Drawing.Brush, ByVal foreBrush As System.Drawing.Brush, ByVal alignToRight As Boolean)
        Dim o As Object = MyBase.GetColumnValueAtRow(source, rowNum)
        ' A null value leaves the cell unpainted, including its background.
        If o IsNot Nothing AndAlso Not IsDBNull(o) Then

            ' Fix truncates toward zero, so a value of 2.7 selects image 2.
            Dim index As Integer = CInt(Fix(o))

            ' Filled first so transparent parts of the image show the row colour.
            g.FillRectangle(backBrush, bounds)

            Dim img As Image = theImages1.Images(index)

            Dim DrawOption As GridImageCellDrawOption = GridImageCellDrawOption.FitToCell
            Dim imgAspect As Single
            Dim cellBoundsAsp As Single
            Dim pageUnit As GraphicsUnit = GraphicsUnit.Pixel
            ' Source area in pixels, used for the aspect ratio and as the DrawImage source.
            Dim ImageSize As RectangleF = img.GetBounds(pageUnit)
            Dim DestRect As Rectangle = Rectangle.Empty
            ' Saved so the clip narrowed in the NoResize branch can be restored for later cells.
            Dim boundsSave As Region = g.Clip

            'determine rect where graphic will be drawn
            Select Case DrawOption
                Case GridImageCellDrawOption.FitToCell
                    DestRect = bounds
                Case GridImageCellDrawOption.FitProportionally
                    'graphic will be resized - keep aspect ratio
                    imgAspect = ImageSize.Width / ImageSize.Height
                    cellBoundsAsp = System.Convert.ToSingle(bounds.Width) / bounds.Height
                    DestRect = bounds
                    If cellBoundsAsp < imgAspect Then
                        DestRect.Height = CInt(Fix(DestRect.Width * imgAspect))
                    Else
                        DestRect.Width = CInt(Fix(DestRect.Height * imgAspect))
                    End If
                Case GridImageCellDrawOption.NoResize
                    'set dest rect to same width/height as image
                    DestRect = New Rectangle(bounds.X, bounds.Y, CInt(Fix(ImageSize.Width)), CInt(Fix(ImageSize.Height)))
                    'clipping will be needed
                    g.Clip = New Region(bounds)
            End Select

            If Not DestRect.IsEmpty Then
                Dim DestRectF = New System.Drawing.RectangleF(DestRect.X, DestRect.Y, DestRect.Width, DestRect.Height)
                Dim ImageSizeF = New System.Drawing.RectangleF(ImageSize.X, ImageSize.Y, ImageSize.Width, ImageSize.Height)
                g.DrawImage(img, DestRectF, ImageSizeF, pageUnit)
            End If

            g.Clip = boundsSave
        End If
    End Sub

    'we don't need an edit control, but base class requires we override it
    Protected Overrides Sub Edit(ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal bounds As System.Drawing.Rectangle, ByVal [readOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)

    End Sub
End Class
