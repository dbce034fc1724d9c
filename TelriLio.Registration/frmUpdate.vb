Option Strict Off
Option Explicit On
Imports TelriLio.UI.PopupForms.MessageBox

Friend Class frmUpdate
    Inherits TelriLio.UI.PopupForms.PPZPopup

    ' LOCAL CONSTS
    Private Const UPD_LIST_URL As String = "http://www.statupdates.example/ppz_reg_2005/ppz_avail_upd.php?email=<email>&rcode=<rcode>&mid=<mid>&last_upd=<last_upd>"
    Private Const STAT_UPD_URL As String = "http://www.statupdates.example/ppz_reg_2005/ppz_stat_upd.php?email=<email>&rcode=<rcode>&mid=<mid>&upd_id=<upd_id>"
    Private Const lcMINVER As Short = 3

    ' LOCAL VARS
    Private mbOK As Boolean
    Private mbProcessingStats As Boolean

    ' Structure used to track pending updates
    Private Structure StatUpdate
        Dim sId As String
        Dim sName As String
        Dim sCreated As String
        Dim sMinVer As String
    End Structure
    Private myStatUpdate As StatUpdate

    Public Sub UpdateStats()
        ShowDialog()
    End Sub

    ''' <summary>
    ''' While an install is running, the installer wait loop in XStatUpdate calls DoEvents, so this
    ''' click can still fire; the flag check keeps the dialog from being hidden mid-install even
    ''' though the button is also disabled.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If mbProcessingStats Then Exit Sub
        mbOK = False
        Hide()
    End Sub

    ''' <summary>
    ''' Reads the server's XML reply in one forward pass, remembering the last element name seen so
    ''' that each text node can be attributed to it. The stat_upd and app_upd flags route id, name,
    ''' created and version text into separate variables; result and message are read wherever they
    ''' appear. Each repeated field overwrites the previous one, so at most one stat update row is
    ''' added per call.
    ''' </summary>
    Private Function XGetUpdateList() As Boolean
        Dim x As Xml.XmlTextReader, e As String, ua As String
        Dim bIsAppUpdate As Boolean, bIsStatUpdate As Boolean, iLastUpd As Integer
        Dim sCurrName As String, sResult As String, sResultMessage As String
        Dim sEle As String, sAppUpdID As String, sAppUpdVer As String, sStatUpdID As String
        Dim sStatUpdCreated As String, sStatUpdName As String, sStatUpdMinVer As String

        Try
            ' Read in the content of the local stat file.
            If Not XGetDBVersion(iLastUpd) Then
                PPZMessageBox.Show("Couldn't find the stat file version.")
                Exit Function
            End If

            ' xml reader here
            x = New Xml.XmlTextReader(XGetUpdateListURL(iLastUpd))
            While x.Read()
                Select Case x.NodeType

                    Case Xml.XmlNodeType.Element
                        Select Case x.Name
                            Case "stat_upd"
                                bIsStatUpdate = True
                            Case "app_upd"
                                bIsAppUpdate = True
                            Case Else
                                sCurrName = x.Name
                        End Select

                    Case Xml.XmlNodeType.EndElement
                        Select Case x.Name
                            Case "stat_upd"
                                bIsStatUpdate = False
                            Case "app_upd"
                                bIsAppUpdate = False
                        End Select

                    Case Xml.XmlNodeType.Text
                        Select Case sCurrName
                            Case "result"
                                sResult = x.Value
                            Case "message"
                                sResultMessage = x.Value
                            Case Else
                                If bIsStatUpdate Then
                                    Select Case sCurrName
                                        Case "id"
                                            sStatUpdID = x.Value
                                        Case "name"
                                            sStatUpdName = x.Value
                                        Case "created"
                                            sStatUpdCreated = x.Value
                                        Case "min_ver"
                                            sStatUpdMinVer = x.Value
                                    End Select
                                ElseIf bIsAppUpdate Then
                                    Select Case sCurrName
                                        Case "id"
                                            sAppUpdID = x.Value
                                        Case "ver"
                                            sAppUpdVer = x.Value
                                        Case "created"
                                            e = x.Value
                                    End Select
                                End If
                        End Select

                End Select
            End While

            ' Analyze result.
            If sResult Is Nothing OrElse sResult.ToUpper() <> "TRUE" Then
                If sResultMessage Is Nothing OrElse sResultMessage.Length = 0 Then
                    PPZMessageBox.Show("Invalid response from the stat update server.")
                Else
                    PPZMessageBox.Show(sResultMessage)
                End If
                Return False
            End If

            ' In Visual Basic a Nothing string compares equal to "", so a reply with no stat id
            ' adds no row.
            If sStatUpdID <> "" Then
                ' An update is available: show it on the screen.
                With myStatUpdate
                    .sId = sStatUpdID
                    .sName = sStatUpdName
                    ' Unparseable or missing dates become an empty column rather than throwing;
                    ' valid ones are shown in the current culture's short date format.
                    If IsDate(sStatUpdCreated) Then
                        .sCreated = FormatDateTime(CDate(sStatUpdCreated), DateFormat.ShortDate)
                    Else
                        .sCreated = ""
                    End If
                    .sMinVer = sStatUpdMinVer
                    ' Column order matters: btnGetStats_Click reads the id from the item text and
                    ' the minimum version from SubItems(3).
                    With lvUpdates
                        Dim li As ListViewItem
                        li = .Items.Add(myStatUpdate.sId)
                        li.SubItems.Add(myStatUpdate.sName)
                        li.SubItems.Add(myStatUpdate.sCreated)
                        li.SubItems.Add(myStatUpdate.sMinVer)
                        li = Nothing
                    End With
                End With
            End If

            ' The protocol has found a new version of the application: display a message.
            If sAppUpdID <> "" Then
                ' The app version string must have four dot-separated numeric parts for
                ' XIsNewerVersion to parse it.
                If XIsNewerVersion(sAppUpdVer) Then
                    lblAppVer.Text = "TelriLio version " & sAppUpdVer & " is available from www.statupdates.example"
                End If
            End If

            XGetUpdateList = True

        Catch ex As Exception
            PPZMessageBox.Show("Failed getting a response from the stat update server." & vbCrLf & ex.Message)
            Return False
        Finally
            ' Runs on every exit path, including the early Exit Function and exceptions, so the
            ' network reader is always closed.
            If Not x Is Nothing Then x.Close()
            x = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Exceptions from connecting are not caught here; they propagate to the Try in XGetUpdateList,
    ''' which reports them as a server failure.
    ''' </summary>
    Private Function XGetDBVersion(ByRef iDBVersion_OUT As Integer) As Boolean
        'REM Retrieve the version of the stat database available locally.
        'REM Return True if the stat file is accessible, else return False.
        Dim db As Globals.clsDatabase

        Try
            db = New Globals.clsDatabase()

            If Not db.Connect Then Return False

            iDBVersion_OUT = db.DBVersion

            Return True

        Finally
            db = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Substitutes registry values and the local version into the template. For example, with a
    ''' local version of 42, "&lt;last_upd&gt;" becomes "42". The values are inserted as they are.
    ''' </summary>
    Private Function XGetUpdateListURL(ByVal iLastUpd As Integer) As String
        Dim sURL As String, reg As clsRegistry
        'REM Return the url used to get the list of available updates.

        reg = New clsRegistry

        'REM Build the URL using the registration information.
        sURL = UPD_LIST_URL
        sURL = sURL.Replace("<email>", reg.RegistrationEmail)
        sURL = sURL.Replace("<rcode>", reg.RegistrationCode)
        sURL = sURL.Replace("<mid>", reg.MachineID)
        sURL = sURL.Replace("<last_upd>", CStr(iLastUpd))

        reg = Nothing

        XGetUpdateListURL = sURL

    End Function

    ''' <summary>
    ''' Refresh repaints the label immediately, because the download and install run on the UI
    ''' thread and would otherwise block painting.
    ''' </summary>
    Private Sub UpdateProg(ByVal s As String)
        lblUpdProg.Text = s
        lblUpdProg.Refresh()
    End Sub

    ''' <summary>
    ''' The name is fixed under the per-user application data folder, so each download replaces the
    ''' previous installer.
    ''' </summary>
    Private Function XTempUpdateFilename() As String
        ' REM Return the file path of the stat update file.

        Return System.Windows.Forms.Application.UserAppDataPath & "\" & "TelriLio_Stat_Update_Installer.msi"

    End Function

    ''' <summary>
    ''' Downloads the installer synchronously, runs it and waits for it to exit. A zero exit code is
    ''' the only success path, and that path ends the whole process.
    ''' </summary>
    Private Function XStatUpdate(ByVal iUpdateID As Integer) As Boolean
        Dim wc As Net.WebClient, p As Process
        'REM Download the update from the server and run it.

        Try
            UpdateProg("Downloading stat update file.  Please wait.")

            ' Delete previous stat file upon creation
            ' to prevent file being used by other processes.
            ' Created this problem with FTP, possibly since
            ' it hasn't exited.
            If System.IO.File.Exists(XTempUpdateFilename) Then
                System.IO.File.Delete(XTempUpdateFilename)
            End If

            wc = New Net.WebClient()
            wc.DownloadFile(XStatUpdateURL(iUpdateID), XTempUpdateFilename)

            ' A zero-length download is rejected before it can be launched as an installer.
            If New System.IO.FileInfo(XTempUpdateFilename).Length = 0 Then
                PPZMessageBox.Show("The stat update could not be completed because the downloaded file was empty.")
                Return False
            End If


            UpdateProg("Installing stat update file.")

            ' Start the download installer:
            p = Process.Start(XTempUpdateFilename)

            ' Wait until the installer terminates.
            While Not p.HasExited
                ' Polls once per second. DoEvents keeps the form responsive meanwhile, which is
                ' why the click handlers guard against re-entry.
                System.Threading.Thread.Sleep(1000)
                System.Windows.Forms.Application.DoEvents()
            End While

            ' Any nonzero installer exit code is reported as an incomplete update.
            If p.ExitCode <> 0 Then
                PPZMessageBox.Show("The stat update did not complete.")
                Return False
            End If

            UpdateProg("Stat update complete.")

            'Shutdown the application.
            PPZMessageBox.Show("The stat update completed successfully.  Restart TelriLio to finalize the update.")
            ' Exit terminates the process as soon as the message is dismissed, so the caller never
            ' receives True and its item removal does not run after a successful install.
            System.Environment.Exit(0)

            Return True

        Catch ex As Exception
            PPZMessageBox.Show("The stat update could not be completed." & vbCrLf & ex.Message)
            Return False
        Finally
            p = Nothing
            wc = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Works like XGetUpdateListURL but uses the download template and fills in the chosen update
    ''' id instead of the local version.
    ''' </summary>
    Private Function XStatUpdateURL(ByVal iUpdateID As Integer) As String
        Dim sURL As String, reg As clsRegistry
        'REM Return the url used to get the program update.

        reg = New clsRegistry

        'REM Build the URL using the registration information.
        sURL = STAT_UPD_URL
        sURL = sURL.Replace("<email>", reg.RegistrationEmail)
        sURL = sURL.Replace("<rcode>", reg.RegistrationCode)
        sURL = sURL.Replace("<mid>", reg.MachineID)
        sURL = sURL.Replace("<upd_id>", CStr(iUpdateID))

        reg = Nothing

        XStatUpdateURL = sURL

    End Function

    ''' <summary>
    ''' Find Updates is disabled only after a successful fetch, so the same update is not added to
    ''' the list twice; after a failure it stays enabled so the user can retry.
    ''' </summary>
    Private Sub btnFindUpdates_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnFindUpdates.Click
        ' Get the list of available updates.
        If Not XGetUpdateList() Then Exit Sub

        btnFindUpdates.Enabled = False

        If lvUpdates.Items.Count > 0 Then
            btnGetStats.Enabled = True
        Else
            PPZMessageBox.Show("There are no stat updates available.")
        End If

    End Sub

    ''' <summary>
    ''' Only the first list item is processed per click. Both buttons are disabled and the
    ''' processing flag is set so that Cancel and repeat clicks are ignored while the installer loop
    ''' pumps events.
    ''' </summary>
    Private Sub btnGetStats_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnGetStats.Click
        If Not btnGetStats.Enabled Then Exit Sub

        btnGetStats.Enabled = False
        btnCancel.Enabled = False

        mbProcessingStats = True

        If lvUpdates.Items.Count > 0 Then
            Dim it As ListViewItem, sMinVer As String
            it = lvUpdates.Items(0)

            sMinVer = it.SubItems(3).Text
            ' Under Option Strict Off, a nonzero length converts to True, so an empty minimum
            ' version skips the check.
            If sMinVer.Length Then
                ' If the update requires a newer program version than the one running, the install
                ' is refused.
                If XIsNewerVersion(sMinVer) Then
                    PPZMessageBox.Show("You must upgrade TelriLio before continuing with stat updates.")
                    it = Nothing
                    GoTo EXITSUB
                End If
            End If

            If Not XStatUpdate(CInt(it.Text)) Then
                UpdateProg("Update failed.")
                it = Nothing
                GoTo EXITSUB
            End If
            ' The row is removed only after XStatUpdate returns True.
            it.Remove()
            it = Nothing
        End If

' Every path, whether success, refusal or failure, clears the flag and re-enables both buttons.
EXITSUB:
        mbProcessingStats = False

        btnGetStats.Enabled = True
        btnCancel.Enabled = True
    End Sub

    Private Sub frmUpdate_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        lblAppVer.Text = ""
        lblUpdProg.Text = ""
        ' Get Stats stays disabled until btnFindUpdates_Click finds at least one update.
        btnGetStats.Enabled = False
    End Sub

    Private Function XIsNewerVersion(ByVal sVersion As String) As Boolean
        Dim v1 As String, v2 As String
        Dim iMajor As Integer, iMinor As Integer, iRev As Integer, iBuild As Integer

        iMajor = CInt(Split(sVersion, ".", -1, CompareMethod.Text)(0))
        iMinor = CInt(Split(sVersion, ".", -1, CompareMethod.Text)(1))
        iRev = CInt(Split(sVersion, ".", -1, CompareMethod.Text)(2))
        iBuild = CInt(Split(sVersion, ".", -1, CompareMethod.Text)(3))

        v1 = CStr(iMajor).PadLeft(10, "0"c) & CStr(iMinor).PadLeft(10, "0"c) & CStr(iRev).PadLeft(10, "0"c) & CStr(iBuild).PadLeft(10, "0"c)

        sVersion = PPZApplication.ProductVersion

        iMajor = CInt(Split(sVersion, ".", -1, CompareMethod.Text)(0))
        iMinor = CInt(Split(sVersion, ".", -1, CompareMethod.Text)(1))
        iRev = CInt(Split(sVersion, ".", -1, CompareMethod.Text)(2))
        iBuild = CInt(Split(sVersion, ".", -1, CompareMethod.Text)(3))

        v2 = CStr(iMajor).PadLeft(10, "0"c) & CStr(iMinor).PadLeft(10, "0"c) & CStr(iRev).PadLeft(10, "0"c) & CStr(iBuild).PadLeft(10, "0"c)

        ' Equal versions give False, so an update whose minimum version matches the running
        ' version is allowed.
        XIsNewerVersion = (v1 > v2)
    End Function

End Class
