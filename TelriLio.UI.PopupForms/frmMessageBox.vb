''' <summary>
''' Shows a modal message with one, two or three buttons and reports which one was pressed as a
''' PPZMessageBoxResult. MessageBox stores the custom captions, then sets ButtonStyle, which labels
''' and shows the buttons and records the style in mStyle. Each button's click handler passes its
''' own name to ButtonResult, which reads mStyle to turn that name into a result. The handler stores
''' that result in mResult and hides the form, so ShowDialog returns and MessageBox hands it back.
''' </summary>
Friend Class frmMessageBox
    Inherits TelriLio.UI.PopupForms.PPZPopup

    Private mStyle As TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxStyle
    Private mResult As TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxResult

    Private msButton1 As String
    Private msButton2 As String
    Private msButton3 As String

    Public Function MessageBox(ByVal sMsg As String, ByVal eStyle As TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxStyle, ByVal sButton1 As String, ByVal sButton2 As String, ByVal sButton3 As String) As TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxResult
        msButton1 = sButton1
        msButton2 = sButton2
        ' The captions are stored before ButtonStyle is set because its setter reads them; an
        ' empty caption falls back to the style's default label.
        msButton3 = sButton3

        lblMsg.Text = sMsg
        ButtonStyle = eStyle

        ' Returns once a click handler hides the form, after mResult has been set.
        Me.ShowDialog()
        Return mResult
    End Function

    Private Sub btnClose_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        mResult = ButtonResult(btnClose.Name)
        Me.Hide()
    End Sub

    Private Sub btnCancel_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        mResult = ButtonResult(btnCancel.Name)
        Me.Hide()
    End Sub

    Private Sub btnOK_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        mResult = ButtonResult(btnOK.Name)
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Three physical buttons serve all styles: btnOK is always the first (OK or YES), btnCancel
    ''' the second (CANCEL or NO), and btnClose is shown only in YesNoCancel as the third.
    ''' </summary>
    Private WriteOnly Property ButtonStyle() As TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxStyle
        Set(ByVal eNewStyle As TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxStyle)
            Select Case eNewStyle
                Case TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxStyle.OKCancel
                    btnOK.Caption = IIf(msButton1 = "", "OK", msButton1)
                    btnCancel.Caption = IIf(msButton2 = "", "CANCEL", msButton2)
                    btnOK.Visible = True
                    btnCancel.Visible = True
                    btnClose.Visible = False

                Case TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxStyle.YesNo
                    btnOK.Caption = IIf(msButton1 = "", "YES", msButton1)
                    btnCancel.Caption = IIf(msButton2 = "", "NO", msButton2)
                    btnOK.Visible = True
                    btnCancel.Visible = True
                    btnClose.Visible = False

                Case TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxStyle.YesNoCancel
                    btnOK.Caption = IIf(msButton1 = "", "YES", msButton1)
                    btnCancel.Caption = IIf(msButton2 = "", "NO", msButton2)
                    btnClose.Caption = IIf(msButton3 = "", "CANCEL", msButton3)
                    btnOK.Visible = True
                    btnCancel.Visible = True
                    btnClose.Visible = True

                ' Any other style shows btnOK alone, centred: on a form 400 wide with an 80-wide
                ' button, Left becomes 200 - 40 = 160.
                Case Else
                    btnOK.Caption = IIf(msButton1 = "", "OK", msButton1)
                    btnOK.Left = Me.Width / 2 - btnOK.Width / 2
                    btnOK.Visible = True
                    btnCancel.Visible = False
                    btnClose.Visible = False
            End Select


            ' Saved last so ButtonResult interprets later clicks against the layout just built.
            mStyle = eNewStyle
        End Set
    End Property

    ''' <summary>
    ''' The same button means different results by style: btnCancel gives Cancel under OKCancel but
    ''' No under YesNo and YesNoCancel.
    ''' </summary>
    Private ReadOnly Property ButtonResult(ByVal sButtonName As String) As TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxResult
        Get
            Select Case mStyle
                Case TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxStyle.OKCancel
                    If sButtonName = btnCancel.Name Then
                        Return TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxResult.Cancel
                    Else
                        Return TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxResult.OK
                    End If

                Case TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxStyle.YesNo
                    If sButtonName = btnCancel.Name Then
                        Return TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxResult.No
                    Else
                        Return TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxResult.Yes
                    End If

                Case TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxStyle.YesNoCancel
                    ' In YesNoCancel only btnClose falls through to Cancel, since btnCancel
                    ' carries NO.
                    If sButtonName = btnCancel.Name Then
                        Return TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxResult.No
                    ElseIf sButtonName = btnOK.Name Then
                        Return TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxResult.Yes
                    Else
                        Return TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxResult.Cancel
                    End If

                ' Single-button and unlisted styles report OK whatever name is passed.
                Case Else
                    Return TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxResult.OK
            End Select
        End Get
    End Property
End Class
