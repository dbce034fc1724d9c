    Friend Class frmRegister

        Private Const REGISTRATION_URL = "http://www.registration.example/reg_2005/reg.php?email=<email>&rcode=<rcode>&mid=<mid>"
        Private Const REQUEST_INFO_URL = "http://www.registration.example/reg_2005/req_info.php?email=<email>&mid=<mid>"

        Private mbOK As Boolean

        Public Sub New()
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

        End Sub

        Public Function Register() As Boolean
            Me.ShowDialog()

            If Not mbOK Then
                Dim oReg As New clsRegistry
                If Not oReg.IsRegistered Then
                    TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("You must register before using TelriLio.")
                End If
                oReg = Nothing
            End If
            Register = mbOK
        End Function

        Private Sub btnCancel_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
            mbOK = False
            Me.Hide()
        End Sub

        Private Sub btnRequest_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnRequest.Click
            txtEmail.Text = txtEmail.Text.Trim()
            txtRegCode.Text = txtRegCode.Text.Trim()

            If txtEmail.Text = "" Then
                TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("You must enter an email address.")
                Exit Sub
            End If

            If Not XRequestInfo() Then
                btnCancel_Click(btnCancel, New System.EventArgs())
                Exit Sub
            End If

            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Your request for registration information was successfully sent.  Check your email for your registration info.")
        End Sub

        Private Function XSubmitRegistration() As Boolean
            Dim xr As System.Xml.XmlTextReader
            Try
                Dim sKey As String
                Dim sMessage As String
                Dim sElementName As String = ""
                Dim sResult As String
                xr = New System.Xml.XmlTextReader(XBuildSubmitURL())
                xr.DtdProcessing = System.Xml.DtdProcessing.Ignore
                Dim clsReg As clsRegistry

                While xr.Read()
                    If xr.NodeType = System.Xml.XmlNodeType.Element Then
                        sElementName = xr.Name
                    ElseIf xr.NodeType = System.Xml.XmlNodeType.Text Then
                        Select Case sElementName
                            Case "result"
                                sResult = xr.Value
                            Case "key"
                                sKey = xr.Value
                            Case "message"
                                sMessage = xr.Value
                        End Select
                    End If
                End While

                If sResult.ToUpper() <> "TRUE" Then
                    If sMessage.Length = 0 Then
                        TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Invalid response from the registration server.")
                    Else
                        TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show(sMessage)
                    End If
                    XSubmitRegistration = False
                    Exit Try
                End If

                clsReg = New clsRegistry
                If Not clsReg.IsValidKey(txtEmail.Text, txtRegCode.Text, sKey) Then
                    TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Invalid registration key from the server.")
                    XSubmitRegistration = False
                    Exit Try
                End If

                clsReg.SaveRegistration(txtEmail.Text, txtRegCode.Text)

                If Not XClaimStatDB(txtRegCode.Text) Then
                    TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Couldn't update stat file after registration.")
                    XSubmitRegistration = False
                    Exit Try
                End If

                XSubmitRegistration = True
            Catch se As Exception
                TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Failed getting a response from the registration server." & vbCrLf & se.Message)
                XSubmitRegistration = False
            Finally
                xr = Nothing
            End Try
        End Function

        Private Function XBuildSubmitURL() As String
            Dim clsReg As New clsRegistry
            XBuildSubmitURL = REGISTRATION_URL
            XBuildSubmitURL = XBuildSubmitURL.Replace("<email>", txtEmail.Text)
            XBuildSubmitURL = XBuildSubmitURL.Replace("<rcode>", txtRegCode.Text)
            XBuildSubmitURL = XBuildSubmitURL.Replace("<mid>", clsReg.MachineID)
        End Function

        Private Function XClaimStatDB(ByVal sRegCode As String) As Boolean
            Dim oDB As Globals.clsDatabase, oSQL As Globals.clsSQL
            Try
                oDB = New Globals.clsDatabase
                oSQL = New Globals.clsSQL

                If Not oDB.Connect() Then
                    Exit Try
                End If

                If Not oSQL.U_RegCode(oDB, sRegCode) Then
                    Exit Try
                End If

                XClaimStatDB = True
            Finally
                oDB = Nothing
                oSQL = Nothing
            End Try
        End Function

        Private Function XRequestInfo() As Boolean
            Dim xr As System.Xml.XmlTextReader
            Try
                Dim sMessage As String
                Dim sElementName As String = ""
                Dim sResult As String
                xr = New System.Xml.XmlTextReader(XBuildRequestInfoURL())
                xr.DtdProcessing = System.Xml.DtdProcessing.Ignore

                While xr.Read()
                    If xr.NodeType = System.Xml.XmlNodeType.Element Then
                        sElementName = xr.Name
                    ElseIf xr.NodeType = System.Xml.XmlNodeType.Text Then
                        Select Case sElementName
                            Case "result"
                                sResult = xr.Value
                            Case "message"
                                sMessage = xr.Value
                        End Select
                    End If
                End While

                If sResult.ToUpper() <> "TRUE" Then
                    If sMessage.Length = 0 Then
                        TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Invalid response from the registration server.")
                    Else
                        TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show(sMessage)
                    End If
                    XRequestInfo = False
                    Exit Try
                End If

                XRequestInfo = True
            Catch se As Exception
                TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Failed getting a response from the registration server." & vbCrLf & se.Message)
                XRequestInfo = False
            Finally
                xr = Nothing
            End Try
        End Function

        Private Function XBuildRequestInfoURL() As String
            Dim clsReg As New clsRegistry
            XBuildRequestInfoURL = REQUEST_INFO_URL
            XBuildRequestInfoURL = XBuildRequestInfoURL.Replace("<email>", txtEmail.Text)
            XBuildRequestInfoURL = XBuildRequestInfoURL.Replace("<rcode>", txtRegCode.Text)
            XBuildRequestInfoURL = XBuildRequestInfoURL.Replace("<mid>", clsReg.MachineID)
        End Function

        Private Sub btnSubmit_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
            txtEmail.Text = txtEmail.Text.Trim()
            txtRegCode.Text = txtRegCode.Text.Trim()

            If txtEmail.Text = "" Then
                TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("You must enter an email address.")
                Exit Sub
            ElseIf txtRegCode.Text = "" Then
                TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("You must enter a registration code.")
                Exit Sub
            End If

            If Not XSubmitRegistration() Then
                btnCancel_Click(btnCancel, New System.EventArgs())
                Exit Sub
            End If

            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Registration was successful.")
            mbOK = True
            Me.Hide()
        End Sub

        Private Sub frmRegister_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
            Dim oReg As New clsRegistry
            txtEmail.Text = oReg.RegistrationEmail
            txtRegCode.Text = oReg.RegistrationCode
            oReg = Nothing
        End Sub

    End Class
