''' <summary>
''' Borderless popup skinned by eight picture boxes: four fixed-size corners and four edges
''' stretched between them.
''' </summary>
Public Class PPZPopup

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The popups end ShowDialog with Hide. Mono then leaves the other forms disabled (and deaf to
    ''' Close) unless the dialog ends through its DialogResult, so a hidden modal popup sets it.
    ''' </summary>
    Private Sub PPZPopup_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Not Me.Visible AndAlso Me.Modal Then Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Each pass applies at most one minimum-size correction. Setting Width or Height raises
    ''' Resize again, so layout runs only once the size passes every test. The effective minimum
    ''' is 211 wide (45 + 166) and 86 high (45 + 41).
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        With Me
            If .Width < Me.pbTopLeft.Width + Me.pbTopRight.Width Then
                .Width = Me.pbTopLeft.Width + Me.pbTopRight.Width
            ElseIf .Width < Me.pbBottomLeft.Width + Me.pbBottomRight.Width Then
                .Width = Me.pbBottomLeft.Width + Me.pbBottomRight.Width
            ElseIf .Height < Me.pbTopLeft.Height + Me.pbBottomLeft.Height Then
                .Height = Me.pbTopLeft.Height + Me.pbBottomLeft.Height
            ElseIf .Height < Me.pbTopRight.Height + Me.pbBottomRight.Height Then
                .Height = Me.pbTopRight.Height + Me.pbBottomRight.Height
            Else
                'The coding above checks the minimum sizing options.  If it gets past
                'all those tests then the form size is OK.  Size the controls
                With pbTopLeft
                    ' Corners must be placed before the edges, because the edges read their
                    ' Left and Top.
                    .Top = 0
                    .Left = 0
                    .Width = 87
                    .Height = 45
                End With

                With pbTopRight
                    .Top = 0
                    .Left = Me.Width - 41
                    .Width = 41
                    .Height = 45
                End With

                With pbBottomLeft
                    .Top = Me.Height - 41
                    .Left = 0
                    .Width = 45
                    .Height = 41
                End With

                With pbBottomRight
                    .Top = (Me.Height - 41)
                    .Left = Me.Width - 166
                    .Width = 166
                    .Height = 41
                End With

                ' Edges start 2 pixels inside the corner and run 4 pixels longer so they
                ' overlap both neighbours. At width 441, pbTopRight.Left is 400, giving Left
                ' 85 and Width 400 - 87 + 4 = 317, the designer values.
                With pbTop
                    .Top = 0
                    .Left = pbTopLeft.Width - 2
                    .Width = pbTopRight.Left - pbTopLeft.Width + 4
                    .Height = 45
                End With

                With pbLeft
                    .Top = pbTopLeft.Height - 2
                    .Left = 0
                    .Width = 45
                    .Height = pbBottomLeft.Top - pbTopLeft.Height + 4
                End With

                With pbRight
                    .Top = pbTopRight.Height - 2
                    .Left = Me.Width - 41
                    .Width = 41
                    .Height = pbBottomRight.Top - pbTopRight.Height + 4
                End With

                With pbBottom
                    .Top = Me.Height - 41
                    .Left = pbBottomLeft.Width - 2
                    .Width = pbBottomRight.Left - pbBottomLeft.Width + 4
                    .Height = 41
                End With
            End If
        End With

    End Sub

    Private mbDragging As Boolean
    Private mnOffsetX As Integer
    Private mnOffsetY As Integer

    ''' <summary>
    ''' e.X and e.Y are client coordinates, so the offset is the grab point inside the form.
    ''' </summary>
    Private Sub BRAMEREXPopup_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ' Set draggable variable for left click
        If e.Button = MouseButtons.Left Then
            mbDragging = True
            mnOffsetX = e.X
            mnOffsetY = e.Y
        End If
    End Sub

    Private Sub BRAMEREXPopup_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        ' If draggable, drag form with mouse movement.
        If mbDragging Then
            ' Moves the form by how far the cursor drifted from the grab point, keeping that
            ' point under the cursor.
            Me.Left = e.X + Me.Left - mnOffsetX
            Me.Top = e.Y + Me.Top - mnOffsetY
        End If
    End Sub

    Private Sub BRAMEREXPopup_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        ' Clear draggable when mouse button comes up.
        If e.Button = MouseButtons.Left Then
            mbDragging = False
        End If
    End Sub

    Private Sub BRAMEREXPopup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With SetShowHelp on the form, F1 opens this help file.
        HelpProvider1.HelpNamespace = PPZApplication.HelpFile
    End Sub
End Class
