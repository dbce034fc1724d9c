' Provides a label-based button in three styles whose look is driven by image indices in the
' style's image list: 0 resting, 1 hover or focus, 2 pressed and 3 disabled. ButtonSize picks the
' list and a fixed size. Enabled keeps a private flag that every mouse, focus and key handler
' checks before changing the image or raising Click. Caption and Font pass straight through to the
' label.
Namespace SolmeRex
Public Class PPZButton
    Event Click(ByVal Sender As Object, ByVal e As EventArgs)

    Public Enum ButtonType
        ButtonForm
        ButtonPopup
        ButtonMenu
    End Enum


    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        m_Enabled = True
        ' Placeholder text shown until Caption is set.
        m_Caption = "<runtime>"
    End Sub

    ''' <summary>
    ''' Kept separately from the control's own enabled state, so the control still receives input
    ''' and each handler returns early when this is False.
    ''' </summary>
    Private m_Enabled As Boolean
    Private m_Caption As String
    Private m_ButtonType As ButtonType

    Public Property Enabled() As Boolean
        Get
            Return m_Enabled
        End Get
        Set(ByVal value As Boolean)

            ' Enabling always restores image 0 and black text, whatever the style.
            If value = True Then

                Label1.ImageIndex = 0

                Label1.ForeColor = Color.Black

            Else
                ' Menu buttons show as disabled by greying the text and keeping their current
                ' image; the other styles switch to image 3.
                If m_ButtonType = ButtonType.ButtonMenu Then
                    Label1.ForeColor = Color.Gray
                Else
                    Label1.ImageIndex = 3
                End If
            End If
            m_Enabled = value
        End Set

    End Property


    Public Property Caption() As String
        Get
            Return m_Caption
        End Get

        Set(ByVal value As String)
            m_Caption = value
            Label1.Text = value
        End Set
    End Property


    ''' <summary>
    ''' Style selector: form uses ImageList1, popup ImageList2 and menu ImageList3, and the matching
    ''' fixed size is reapplied at once.
    ''' </summary>
    Public Property ButtonSize() As ButtonType
        Get
            Return m_ButtonType
        End Get
        Set(ByVal value As ButtonType)
            m_ButtonType = value

            If m_ButtonType = ButtonType.ButtonForm Then
                Label1.ImageList = ImageList1
            ElseIf m_ButtonType = ButtonType.ButtonPopup Then
                Label1.ImageList = ImageList2
            Else
                Label1.ImageList = ImageList3
            End If

            PPZButton_Resize(Me, New EventArgs)

        End Set
    End Property

    Public Overrides Property Font() As Font
        Get
            Return Label1.Font
        End Get
        Set(ByVal value As Font)
            Label1.Font = value
        End Set
    End Property


    ''' <summary>
    ''' Snaps the control and label back to the style's size on any resize: form 190 by 39, popup
    ''' 114 by 26, menu 198 by 27.
    ''' </summary>
    Private Sub PPZButton_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize

        If m_ButtonType = ButtonType.ButtonForm Then

            Me.Width = 190
            Me.Height = 39
            Label1.Width = 190
            Label1.Height = 39
            Label1.Top = 0
            Label1.Left = 0

        ElseIf m_ButtonType = ButtonType.ButtonPopup Then

            Me.Width = 114
            Me.Height = 26
            Label1.Width = 114
            Label1.Height = 26
            Label1.Top = 0
            Label1.Left = 0

        Else
            Me.Width = 198
            Me.Height = 27
            Label1.Width = 198
            Label1.Height = 27
            Label1.Top = 0
            Label1.Left = 0
        End If

    End Sub

    Private Sub Label1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseDown

        If m_Enabled = False Then
            Exit Sub
        Else
            Label1.ImageIndex = 2
        End If
    End Sub

    ''' <summary>
    ''' Releasing the mouse on an enabled button shows the hover image, then raises Click.
    ''' </summary>
    Private Sub Label1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseUp

        If m_Enabled = False Then
            Exit Sub
        Else
            Label1.ImageIndex = 1
            RaiseEvent Click(Me, New EventArgs)
        End If
    End Sub


    Private Sub Label1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.MouseEnter

        If m_Enabled = False Then
            Exit Sub
        Else
            Label1.ImageIndex = 1
        End If
    End Sub


    Private Sub Label1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.MouseLeave

        If m_Enabled = False Then
            Exit Sub
        Else
            Label1.ImageIndex = 0
        End If

    End Sub

    Private Sub PPZButton_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus

        If m_Enabled = False Then
            Exit Sub
        Else
            Label1.ImageIndex = 1
        End If

    End Sub

    Private Sub PPZButton_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
        If m_Enabled = False Then
            Exit Sub
        Else
            Label1.ImageIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Enter raises Click on an enabled button without changing the image, so keyboard activation
    ''' never shows the pressed look.
    ''' </summary>
    Private Sub PPZButton_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Enter AndAlso m_Enabled Then

            RaiseEvent Click(Me, New EventArgs)
        End If
    End Sub

End Class
End Namespace
