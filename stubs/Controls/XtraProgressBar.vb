' Stand-in for the third-party progress bar GotXtraCC.XtraProgressBar: draws the part of the bar
' that BarValue has reached out of BarMax, with TextBegin and, if asked, the count below it.
Namespace GotXtraCC
    Public Class XtraProgressBar
        Inherits Control

        Public Enum TextShown
            NONE
            BARLOWER
        End Enum

        Private mlValue As Integer
        Private mlMax As Integer = 100
        Private msTextBegin As String = ""

        Public Property BarColor2 As Color = Color.SteelBlue
        Public Property TextContentShown As TextShown = TextShown.NONE

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Public Property BarMax As Integer
            Get
                Return mlMax
            End Get
            Set(ByVal value As Integer)
                mlMax = value
                Invalidate()
            End Set
        End Property

        Public Property BarValue As Integer
            Get
                Return mlValue
            End Get
            Set(ByVal value As Integer)
                mlValue = value
                Invalidate()
            End Set
        End Property

        Public Property TextBegin As String
            Get
                Return msTextBegin
            End Get
            Set(ByVal value As String)
                msTextBegin = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Moves the bar one step, never past BarMax, and repaints it at once when bRefresh is set.
        ''' </summary>
        Public Sub BarPerformStep(ByVal bRefresh As Boolean)
            If mlValue < mlMax Then BarValue = mlValue + 1
            If bRefresh Then Refresh()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim sText As String = msTextBegin
            e.Graphics.Clear(BackColor)
            If mlMax > 0 Then
                Using br As New SolidBrush(BarColor2)
                    e.Graphics.FillRectangle(br, 0, 0, CInt(Width * Math.Min(mlValue, mlMax) / mlMax), Height)
                End Using
            End If
            If TextContentShown = TextShown.BARLOWER Then sText &= String.Concat(mlValue, " / ", mlMax)
            If sText.Length = 0 Then sText = Text
            TextRenderer.DrawText(e.Graphics, sText, Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            e.Graphics.DrawRectangle(Pens.Gray, 0, 0, Width - 1, Height - 1)
        End Sub
    End Class
End Namespace
