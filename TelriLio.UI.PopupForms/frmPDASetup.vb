''' <summary>
''' Copies one league's data between the caller's desktop database and a second database reached
''' through ConnectToPDA, in either direction, from a modal dialog. PDASetup stores the desktop
''' database and league ID, opens the handheld connection and shows the dialog; the two transfer
''' buttons then chain the Install functions in a fixed order and stop at the first one that returns
''' False. Each Install function follows the same steps: a PR_ call reads source rows into a
''' DataSet, a PD_ call runs once against the target, then a PA_ call runs for each row while the
''' progress bar advances. The mbBusy flag is shared by all three buttons so that clicks processed
''' by Application.DoEvents during a transfer are ignored.
''' </summary>
Public Class frmPDASetup

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Desktop database handed in by the caller; the source for handheld installs and the target
    ''' for desktop installs.
    ''' </summary>
    Private mcDB As Globals.clsDatabase
    ''' <summary>
    ''' Handheld database, created and connected by PDASetup; every Install function uses it as
    ''' either source or target.
    ''' </summary>
    Private mcPDA As Globals.clsDatabase
    Private mlLeague As Long
    ''' <summary>
    ''' True while a transfer is running; every button handler checks it first and exits, because
    ''' the DoEvents calls inside the row loops can dispatch new clicks mid-transfer.
    ''' </summary>
    Private mbBusy As Boolean

    ''' <summary>
    ''' Must be called to use the form, since it sets the fields that the Install functions read;
    ''' execution does not return from here until the dialog is hidden or closed.
    ''' </summary>
    Public Sub PDASetup(ByRef cDB As Globals.clsDatabase, ByVal lLeagueID As Integer)

        mcDB = cDB
        mlLeague = lLeagueID
        mcPDA = New Globals.clsDatabase
        mcPDA.ConnectToPDA()

        Me.ShowDialog()


    End Sub

    Private Sub btnOK_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If mbBusy Then Exit Sub
        ' Hiding ends the modal loop started by ShowDialog, so PDASetup returns to its caller.
        Me.Hide()

    End Sub

    Private Sub btnDesktop_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnDesktop.Click

        Dim eRet As TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxResult
        If mbBusy Then Exit Sub

        eRet = TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Are you sure you want to overwrite desktop with handheld data", TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxStyle.YesNo)
        If eRet = TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxResult.Yes Then

            prgTable.Visible = True
            prgTable.Text = "PREPARING INSTALL TO DESKTOP... "
            ' Set only after the user confirms, so declining leaves the form idle; the Finally
            ' clears it even when an Exit Sub below leaves early.
            mbBusy = True
            Try

            ' Draft rows are written before league rows, and a draft failure skips the league step
            ' entirely.
            If Not InstallDraftToDesktop() Then
                eRet = TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error in installing draft data into database.")
                Exit Sub
            End If
            If Not InstallLeagueToDesktop() Then
                eRet = TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error in installing league data into database.")
                Exit Sub
            End If
            prgTable.BarValue = 0
            prgTable.Visible = False
            eRet = TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Data has been transferred successfully.")
            Finally
                mbBusy = False
            End Try

        End If
    End Sub

    Private Sub btnHandheld_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnHandheld.Click

        Dim eRet As TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxResult
        If mbBusy Then Exit Sub

        eRet = TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Are you sure you want to overwrite handheld with desktop data", TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxStyle.YesNo)
        If eRet = TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxResult.Yes Then

            prgTable.Visible = True
            prgTable.Text = "PREPARING INSTALL TO HANDHELD... "
            ' Steps below run in order players, teams, totals, draft, league; the first that
            ' returns False shows its message and ends the transfer, leaving later tables
            ' unwritten.
            mbBusy = True
            Try

            If Not InstallPlayers() Then
                eRet = TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error in installing player data into database.")
                Exit Sub
            End If
            If Not InstallTeams() Then
                eRet = TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error in installing team data into database.")
                Exit Sub
            End If
            If Not InstallTotals() Then
                eRet = TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error in installing total data into database.")
                Exit Sub
            End If
            If Not InstallDraft() Then
                eRet = TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error in installing draft data into database.")
                Exit Sub
            End If
            If Not InstallLeague() Then
                eRet = TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Error in installing league data into database.")
                Exit Sub
            End If

            prgTable.BarValue = 0
            prgTable.Visible = False
            ' Shown only when all five steps returned True.
            eRet = TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Please HotSync your Palm to complete the synchronization procress.")
            Finally
                mbBusy = False
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when the desktop read succeeds, it yields at least one row, and the PD_
    ''' call succeeds; with zero rows the result stays at the default False, so the handheld
    ''' transfer reports a league error.
    ''' </summary>
    Private Function InstallLeague() As Boolean

        Dim clsS As Globals.clsSQL
        Dim di_League As System.Data.DataSet
        Dim lCt As Integer

        clsS = New Globals.clsSQL
        prgTable.BarValue = 0
        Me.Refresh()
        If clsS.PR_PDALeague(mcDB, di_League, mlLeague) = True Then
            ' Rows.Count sets BarMax so that one BarPerformStep per row fills the bar exactly.
            If di_League.Tables(0).Rows.Count > 0 Then
                prgTable.BarMax = di_League.Tables(0).Rows.Count
                prgTable.TextBegin = "Inserting player data... "
                ' Runs once before any PA_ call; when it fails no rows are written and the
                ' function returns False.
                If clsS.PD_PDALeague(mcPDA, mlLeague) = True Then
                    For lCt = 0 To di_League.Tables(0).Rows.Count - 1
                        clsS.PA_PDALeague(mcPDA, di_League, lCt)
                        prgTable.BarPerformStep(False)
                        ' Yields to the message loop on every third row, so with 10 rows DoEvents
                        ' and Refresh run at rows 0, 3, 6 and 9.
                        If lCt Mod 3 = 0 Then
                            Application.DoEvents()
                            Me.Refresh()
                        End If
                    Next
                    ' PA_ results are not checked, so True here means the loop finished, not that
                    ' every row was written.
                    InstallLeague = True
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Unlike the other handheld steps, an empty draft result counts as success, so a league with
    ''' no draft rows still continues to InstallLeague.
    ''' </summary>
    Private Function InstallDraft() As Boolean

        Dim clsS As Globals.clsSQL
        Dim di_Draft As System.Data.DataSet
        Dim lCt As Integer

        clsS = New Globals.clsSQL
        prgTable.BarValue = 0
        Me.Refresh()
        If clsS.PR_PDADraft(mcDB, di_Draft, mlLeague) = True Then
            If di_Draft.Tables(0).Rows.Count > 0 Then
                prgTable.BarMax = di_Draft.Tables(0).Rows.Count
                prgTable.TextBegin = "Inserting draft data... "
                If clsS.PD_PDADraft(mcPDA, mlLeague) = True Then
                    For lCt = 0 To di_Draft.Tables(0).Rows.Count - 1
                        clsS.PA_PDADraft(mcPDA, di_Draft, lCt)
                        prgTable.BarPerformStep(False)
                        If lCt Mod 3 = 0 Then
                            Application.DoEvents()
                            Me.Refresh()
                        End If
                    Next
                    InstallDraft = True
                End If
            Else
                ' With zero rows the PD_ call is skipped, so existing handheld draft rows for the
                ' league are not touched.
                InstallDraft = True
            End If
        End If

    End Function

    ''' <summary>
    ''' Reads players without a league ID; with zero rows it returns False and stops the whole
    ''' handheld transfer.
    ''' </summary>
    Private Function InstallPlayers() As Boolean

        Dim clsS As Globals.clsSQL
        Dim di_Player As System.Data.DataSet
        Dim lCt As Integer

        clsS = New Globals.clsSQL
        prgTable.BarValue = 0
        Me.Refresh()
        If clsS.PR_PDAPlayers(mcDB, di_Player) = True Then
            If di_Player.Tables(0).Rows.Count > 0 Then
                prgTable.BarMax = di_Player.Tables(0).Rows.Count
                prgTable.TextBegin = "Inserting player data... "
                If clsS.PD_PDAPlayers(mcPDA) = True Then
                    For lCt = 0 To di_Player.Tables(0).Rows.Count - 1
                        clsS.PA_PDAPlayers(mcPDA, di_Player, lCt)
                        prgTable.BarPerformStep(False)
                        ' Players and totals refresh every fifth row, so 12 rows trigger DoEvents
                        ' at rows 0, 5 and 10.
                        If lCt Mod 5 = 0 Then
                            Application.DoEvents()
                            Me.Refresh()
                        End If
                    Next
                    InstallPlayers = True
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Same pattern as InstallPlayers for teams; a failed read, empty result or failed PD_ call
    ''' returns False.
    ''' </summary>
    Private Function InstallTeams() As Boolean

        Dim clsS As Globals.clsSQL
        Dim di_Teams As System.Data.DataSet
        Dim lCt As Integer

        clsS = New Globals.clsSQL
        prgTable.BarValue = 0
        Me.Refresh()
        If clsS.PR_PDATeams(mcDB, di_Teams) = True Then
            If di_Teams.Tables(0).Rows.Count > 0 Then
                prgTable.BarMax = di_Teams.Tables(0).Rows.Count
                prgTable.TextBegin = "Inserting team data ... "
                If clsS.PD_PDATeams(mcPDA) = True Then
                    For lCt = 0 To di_Teams.Tables(0).Rows.Count - 1
                        clsS.PA_PDATeams(mcPDA, di_Teams, lCt)
                        prgTable.BarPerformStep(False)
                        If lCt Mod 3 = 0 Then
                            Application.DoEvents()
                            Me.Refresh()
                        End If
                    Next
                    InstallTeams = True
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Reads totals for mlLeague from the desktop; the progress text shown to the user calls these
    ''' calculation data.
    ''' </summary>
    Private Function InstallTotals() As Boolean

        Dim clsS As Globals.clsSQL
        Dim di_Total As System.Data.DataSet
        Dim lCt As Integer

        clsS = New Globals.clsSQL
        prgTable.BarValue = 0
        Me.Refresh()
        If clsS.PR_PDATotals(mcDB, di_Total, mlLeague) = True Then
            If di_Total.Tables(0).Rows.Count > 0 Then
                prgTable.BarMax = di_Total.Tables(0).Rows.Count
                prgTable.TextBegin = "Inserting calculation data ... "
                If clsS.PD_PDATotals(mcPDA, mlLeague) = True Then
                    For lCt = 0 To di_Total.Tables(0).Rows.Count - 1
                        clsS.PA_PDATotals(mcPDA, di_Total, lCt)
                        prgTable.BarPerformStep(False)
                        If lCt Mod 5 = 0 Then
                            Application.DoEvents()
                            Me.Refresh()
                        End If
                    Next
                    InstallTotals = True
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Makes a single PA_ call rather than looping over rows, and does not set BarMax, so the
    ''' progress bar is not stepped here.
    ''' </summary>
    Private Function InstallLeagueToDesktop() As Boolean

        Dim clsS As Globals.clsSQL
        Dim di_League As System.Data.DataSet
        Dim lCt As Integer

        clsS = New Globals.clsSQL
        prgTable.BarValue = 0
        Me.Refresh()
        If clsS.PR_PDALeagueToDesktop(mcPDA, di_League, mlLeague) = True Then
            If di_League.Tables(0).Rows.Count > 0 Then
                ' lCt is never assigned in this function, so it is 0 and the three values passed
                ' in come from the first row of the handheld league result.
                If clsS.PA_PDALeagueToDesktop(mcDB, di_League, mlLeague, CLng(di_League.Tables(0).Rows(lCt)("leaRoundsComp")), CStr(di_League.Tables(0).Rows(lCt)("leaDraftSequenc")), CLng(di_League.Tables(0).Rows(lCt)("leaDraftPositio"))) = True Then
                    InstallLeagueToDesktop = True
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Mirror of InstallDraft with the two databases swapped; here an empty handheld draft result
    ''' returns False, which stops the desktop transfer before league data is copied.
    ''' </summary>
    Private Function InstallDraftToDesktop() As Boolean

        Dim clsS As Globals.clsSQL
        Dim di_Draft As System.Data.DataSet
        Dim lCt As Integer

        clsS = New Globals.clsSQL
        prgTable.BarValue = 0
        Me.Refresh()
        If clsS.PR_PDADraftToDesktop(mcPDA, di_Draft, mlLeague) = True Then
            If di_Draft.Tables(0).Rows.Count > 0 Then
                prgTable.BarMax = di_Draft.Tables(0).Rows.Count
                prgTable.TextBegin = "Inserting draft data... "
                ' The PD_ call targets the desktop database for mlLeague and runs once before the
                ' per-row PA_ calls.
                If clsS.PD_PDADraftToDesktop(mcDB, mlLeague) = True Then
                    For lCt = 0 To di_Draft.Tables(0).Rows.Count - 1
                        clsS.PA_PDADraftToDesktop(mcDB, di_Draft, lCt)
                        prgTable.BarPerformStep(False)
                        If lCt Mod 3 = 0 Then
                            Application.DoEvents()
                            Me.Refresh()
                        End If
                    Next
                    InstallDraftToDesktop = True
                End If
            End If
        End If

    End Function

End Class
