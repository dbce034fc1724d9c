''' <summary>
''' Displays a clickable image button that raises its own Click event when the mouse is released
''' over the picture. Its images come from one of two image lists, chosen by ButtonType. Image index
''' 0 is the resting look, 1 is shown on hover, on focus and after release, and 2 is shown while the
''' mouse is held down. The resize handler pins the control to a fixed size for each type. The
''' ButtonType setter swaps the list, resets the picture to index 0 and calls that handler directly.
''' </summary>
Public Class PPZCloseButton

    Dim m_ButtonType As ButtonImageType

    Event Click(ByVal Sender As Object, ByVal e As EventArgs)

    Public Enum ButtonImageType
        ButtonClose
        ButtonExit
    End Enum

    Public Sub New()
        MyBase.New()
        initializecomponent()

        PictureBox1.Image = ImageList1.Images(0)
        imgList = ImageList1

    End Sub

    ''' <summary>
    ''' List that ShowImage reads from; it starts as ImageList1 and is replaced whenever ButtonType
    ''' is set.
    ''' </summary>
    Dim imgList As ImageList

    Public Property ButtonType As ButtonImageType
        Get
            Return m_ButtonType
        End Get
        Set(value As ButtonImageType)
            m_ButtonType = value
            If m_ButtonType = ButtonImageType.ButtonClose Then
                imgList = ImageList1
            Else
                imgList = ImageList2
            End If
            PictureBox1.Image = imgList.Images(0)
            ' Called directly so the size for the new type is applied even when no resize event
            ' occurs.
            PPZButton_Resize(Me, New EventArgs)
        End Set
    End Property


    ''' <summary>
    ''' Any size change is undone: close buttons become 38 by 38 and exit buttons 43 by 32, with the
    ''' picture filling the whole control at the origin.
    ''' </summary>
    Private Sub PPZButton_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize

        If m_ButtonType = ButtonImageType.ButtonClose Then

            Me.Width = 38
            Me.Height = 38

            PictureBox1.Width = 38
            PictureBox1.Height = 38
            PictureBox1.Top = 0
            PictureBox1.Left = 0

        Else
            Me.Width = 43
            Me.Height = 32
            PictureBox1.Width = 43
            PictureBox1.Height = 32
            PictureBox1.Top = 0
            PictureBox1.Left = 0

        End If

    End Sub

    Private Sub ShowImage(ByVal index As Integer)
        Dim oldImage As System.Drawing.Image = PictureBox1.Image
        PictureBox1.Image = imgList.Images(index)
        ' The previous picture is disposed only after the new one is in place, so the box never
        ' points at a disposed image.
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp

        ShowImage(1)

        RaiseEvent Click(Me, New EventArgs)
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        ShowImage(2)
    End Sub

    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        ShowImage(1)
    End Sub


    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        ShowImage(0)
    End Sub

    Private Sub PPZButton_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus
        ShowImage(1)
    End Sub

    Private Sub PPZButton_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
        ShowImage(0)
    End Sub

End Class
