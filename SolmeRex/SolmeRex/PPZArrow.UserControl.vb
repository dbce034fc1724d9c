' A four-way arrow button drawn by two image labels: Label1 shows left or right images and Label2
' shows up or down. Setting ArrowDirection shows the matching label with its resting image and
' then applies a fixed size through the resize handler. The mouse handlers swap each label between
' a resting image and a hover image, and a mouse-up on either label raises Click.
Namespace SolmeRex
Public Class PPZArrow

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Raised only from the two labels' mouse-up handlers.
    ''' </summary>
    Public Event Click(ByVal Sender As Object, ByVal e As System.EventArgs)
    Public Enum ArrowDir As Integer
        ArrowLeft = 0
        ArrowRight = 1
        ArrowUp = 2
        ArrowDown = 3
    End Enum

    Private m_Arrow_Dir As ArrowDir = ArrowDir.ArrowLeft
    Public Property ArrowDirection() As ArrowDir
        Get
            Return m_Arrow_Dir
        End Get
        Set(ByVal Value As ArrowDir)
            ' Resting images use even indices, 0 for left or up and 2 for right or down; the hover
            ' image is the next odd index.
            If Value = ArrowDir.ArrowLeft Then
                Label1.ImageIndex = 0
            ElseIf Value = ArrowDir.ArrowRight Then
                Label1.ImageIndex = 2
            ElseIf Value = ArrowDir.ArrowUp Then
                Label2.ImageIndex = 0
            ElseIf Value = ArrowDir.ArrowDown Then
                Label2.ImageIndex = 2
            End If
            ' Only one label is visible at a time, so horizontal directions use Label1 and
            ' vertical ones use Label2.
            If Value = ArrowDir.ArrowLeft Or Value = ArrowDir.ArrowRight Then
                Label1.Visible = True
                Label2.Visible = False
            Else
                Label1.Visible = False
                Label2.Visible = True
            End If
            m_Arrow_Dir = Value
            ' Called directly so the new orientation's size takes effect at once, without waiting
            ' for a real resize.
            PPZButton_Resize(Me, System.EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' Every resize is overridden, so horizontal arrows stay 34 by 32 and vertical ones 32 by 34;
    ''' for example, setting Width to 50 on a left arrow snaps it back to 34.
    ''' </summary>
    Private Sub PPZButton_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If m_Arrow_Dir = ArrowDir.ArrowLeft Or m_Arrow_Dir = ArrowDir.ArrowRight Then
            Me.Width = 34
            Me.Height = 32
        Else : Me.Width = 32 : Me.Height = 34
        End If
        Label1.Top = 0
        Label1.Left = 0
        Label2.Top = 0
        Label2.Left = 0
    End Sub


    Private Sub Label1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseUp
        ' Keeps the hover image on release, because the pointer is still over the label.
        If m_Arrow_Dir = ArrowDir.ArrowLeft Then Label1.ImageIndex = 1 Else Label1.ImageIndex = 3
        RaiseEvent Click(Me, New System.EventArgs)
    End Sub

    Private Sub Label1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.MouseEnter
        If m_Arrow_Dir = ArrowDir.ArrowLeft Then Label1.ImageIndex = 1 Else Label1.ImageIndex = 3
    End Sub

    Private Sub Label1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.MouseLeave
        If m_Arrow_Dir = ArrowDir.ArrowLeft Then Label1.ImageIndex = 0 Else Label1.ImageIndex = 2
    End Sub

    ''' <summary>
    ''' Same pattern for the vertical label: index 1 is the up hover image and 3 is the down hover
    ''' image.
    ''' </summary>
    Private Sub Label2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseUp
        If m_Arrow_Dir = ArrowDir.ArrowUp Then Label2.ImageIndex = 1 Else Label2.ImageIndex = 3
        RaiseEvent Click(Me, New System.EventArgs)
    End Sub

    Private Sub Label2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.MouseEnter
        If m_Arrow_Dir = ArrowDir.ArrowUp Then Label2.ImageIndex = 1 Else Label2.ImageIndex = 3
    End Sub

    Private Sub Label2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.MouseLeave
        If m_Arrow_Dir = ArrowDir.ArrowUp Then Label2.ImageIndex = 0 Else Label2.ImageIndex = 2
    End Sub

End Class
End Namespace
