' Modal search dialog that turns first name, last name, player number and team into SQL WHERE
' fragments for player and team queries. BrowsePlayer keeps the database, shows the form, and
' waits; the OK or Cancel handler records the choice and hides the form so ShowDialog returns.
' Load fills the team list first.
Partial Friend Class frmSearch
    Inherits TelriLio.UI.PopupForms.PPZPopup

    Private mlLeague As Integer
    Private mcDB As Globals.clsDatabase

    Private mbOK As Boolean

#Region "Method: BrowsePlayer"

    Public Function BrowsePlayer(ByRef cDB As Globals.clsDatabase, ByVal lLeagueID As Integer, ByRef sPlayerWhere As String, ByRef sTeamWhere As String) As Integer
        mcDB = cDB
        mlLeague = lLeagueID

        Me.ShowDialog()

        ' Each filled box adds one condition joined by AND, so "Jo" and "12" give first_name LIKE
        ' Tick("Jo%") AND r.player_number = 12.
        If Len(txtFName.Text) > 0 Then
            sPlayerWhere = "p.first_name LIKE " & cDB.Tick(txtFName.Text & "%")
        End If

        If Len(txtLName.Text) > 0 Then sPlayerWhere = IIf(Len(sPlayerWhere) > 0, sPlayerWhere & " AND ", "") & "p.last_name LIKE " & cDB.Tick(txtLName.Text & "%")

        If Len(txtNumber.Text) > 0 Then sPlayerWhere = IIf(Len(sPlayerWhere) > 0, sPlayerWhere & " AND ", "") & "r.player_number = " & Val(txtNumber.Text)

        ' Index 0 is the blank entry, meaning no team filter; sTeamWhere is set only when no name
        ' or number condition came first.
        If cmbTeam.SelectedIndex > 0 Then
            If (Len(sPlayerWhere) < 1) Then
                sTeamWhere = "t.Team_ID = " & CType(cmbTeam.DBTextSelected, Integer)
            End If
            sPlayerWhere = IIf(Len(sPlayerWhere) > 0, sPlayerWhere & " AND ", "") & "r.Team_ID = " & CType(cmbTeam.DBTextSelected, Integer)
        End If

        ' Filters are built whichever button closed the form, so callers go by this result.
        BrowsePlayer = mbOK
    End Function

#End Region

    Private Sub btnOK_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        mbOK = True
        Me.Hide()
    End Sub

    Private Sub btnCancel_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        mbOK = False
        Me.Hide()
    End Sub

    Private Sub frmSearch_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        txtFName.Text = ""
        txtLName.Text = ""
        txtNumber.Text = ""

        Call SetupTeams()

    End Sub

    Private Sub SetupTeams()
        Dim cSQL As Globals.clsSQL
        Dim iIndex As Short
        Dim dr As OleDb.OleDbDataReader
        Dim sText As String

        cSQL = New Globals.clsSQL

        cmbTeam.Items.Clear()
        cmbTeam.AddItem(0, "", 0)

        If cSQL.R_NFLTeams(mcDB, dr, "city, name, team_id") Then
            If dr.HasRows Then
                iIndex = 1
                ' The row is read before Read is called, so the reader must already be on its
                ' first row.
                Do
                    sText = dr("city") & " " & dr("name")
                    cmbTeam.AddItem(iIndex, sText, CType(dr("team_id"), String))

                    iIndex = iIndex + 1
                Loop Until dr.Read() = False
            End If
        End If

        ' Runs whether or not rows came back, closing any open reader.
        If (Not (dr Is Nothing)) Then

            If dr.IsClosed = False Then dr.Close()

            dr = Nothing
        End If

        cSQL = Nothing

    End Sub

End Class
