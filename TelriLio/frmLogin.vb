' Lets the user pick or create a league, stores its ID and a logged-in flag in shared globals,
' then opens the home form under the same parent and closes itself. Browsing sets the draft flag
' from the league's stored status, while creating a league always clears it.
#Region "Imports"
Imports Globals
Imports Popups
Imports TelriLio.UI
#End Region

Friend Class frmLogin
#Region "Button / Control Click Events"
    Private Sub btnBrowseLeague_Click(ByVal Sender As Object, ByVal e As System.EventArgs) _
     Handles btnBrowseLeague.Click
        Dim pSQL As New clsSQL
        Dim lLeagueID As Integer
        Dim rsTemp As OleDb.OleDbDataReader
        Dim sOwner As String

        Call PopupForms.BrowseLeague.Show(cDatabase, lLeagueID, sOwner)
        ' For an Integer, Nothing means 0, so a league ID of zero counts as no selection and
        ' nothing changes.
        If lLeagueID <> Nothing Then
            modGlobal.mlLeagueID = lLeagueID
            mbLoggedIn = True
            If pSQL.R_League(cDatabase, rsTemp, "leaDraftStatus", modGlobal.mlLeagueID) Then
                ' Drafting is enabled only when leaDraftStatus equals "Y". If no row comes back,
                ' the form stays open even though the user is already marked as logged in.
                If rsTemp.HasRows Then
                    mbCanDraft = (rsTemp("leaDraftStatus") = "Y")
                    rsTemp.Close()
                    rsTemp = Nothing
                    GetForm(Me.ParentForm, "frmHome")
                    Me.Close()
                Else
                    rsTemp.Close()
                    rsTemp = Nothing
                End If
            End If
        End If

        pSQL = Nothing

    End Sub

    Private Sub btnCreateLeague_Click(ByVal Sender As Object, ByVal e As System.EventArgs) _
     Handles btnCreateLeague.Click
        Dim lLeagueID As Integer
        Dim sName As String

        If PopupForms.AddLeague.Show(cDatabase, lLeagueID, sName) Then
            If lLeagueID <> Nothing Then
                modGlobal.mlLeagueID = lLeagueID
                mbLoggedIn = True
                mbCanDraft = False
                GetForm(Me.ParentForm, "frmHome")
                Me.Close()
            End If
        End If
    End Sub
#End Region

#Region "Page Load / Unload"
    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles MyBase.Load

        txtLogin.Text = ""
        flashplayer.Movie = PPZApplication.IntroFlash
    End Sub

    Private Sub txtLogin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLogin.KeyDown
        ' Pressing Enter in the login box hands the parent form to LogIn.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            LogIn(Me.ParentForm)
        End If
    End Sub
#End Region
End Class
