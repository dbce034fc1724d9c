' A text box that, while Numeric is on, filters keystrokes down to digits, a leading minus,
' backspace, Enter and Clear, keeping "0" in place of an empty box.
Option Explicit On 

Namespace SolmeRex
Public Class PPZTextBox
    Inherits System.Windows.Forms.TextBox

    Private m_Numeric As Boolean

    ''' <summary>
    ''' Starts empty with a bold 8-point Arial font and a fixed location, name and size.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Font = New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        With Me
            .Location = New Point(17, 17)
        End With
        Me.Name = "TextBox1"
        With Me
            .Size = New Size(192, 20)
        End With
        Text = ""
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Public Property Numeric() As Boolean
        Get
            Numeric = m_Numeric
        End Get
        Set(ByVal Value As Boolean)
            m_Numeric = Value
            ' Switching to numeric fills an empty box with "0".
            If Value AndAlso Me.TextLength = 0 Then
                Me.Text = "0"
            End If
        End Set
    End Property

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Select Case m_Numeric
            Case True
                ' Asc gives the character code; 48 to 57 are the digits 0 to 9 and pass unchanged.
                Dim KeyAscii As Integer = Asc(e.KeyChar)
                Select Case KeyAscii
                    Case 48 To 57 ' Numbers
                    ' "-" passes only while the box is empty or holds just "0".
                    Case 45 ' Negative
                        ' A lone "0" is cleared so the minus lands alone: "0" followed by "-"
                        ' gives "-".
                        If Me.Text = "0" Then
                            Me.Text = ""
                        ElseIf Me.TextLength > 0 Then
                            e.Handled = True
                        End If
                    Case Keys.Back
                        ' Erasing the only character leaves "0" rather than an empty box.
                        If Me.TextLength = 1 Then
                            Me.Text = "0"
                        End If
                    ' Keys.Enter and Keys.Clear compare as the control codes 13 and 12.
                    Case Keys.Enter, Keys.Clear
                        ' Is OK!
                    Case Else
                        e.Handled = True
                End Select
            Case False
                ' Do nothing!
        End Select
        ' The base call runs for every key, so KeyPress handlers still see whether e.Handled was
        ' set.
        MyBase.OnKeyPress(e)
    End Sub
End Class
End Namespace
