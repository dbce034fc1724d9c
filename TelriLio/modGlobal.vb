' Holds the session state shared by the forms and swaps the single form shown inside the parent
' window. LogIn opens the database if needed and looks up the league named in the login box. On a
' match it stores the league ID and draft permission, then switches to the home form through
' GetForm. LogOut clears that state and switches back to the login form. GetForm treats
' frm.frmCurrent as the form being replaced, so LogIn has to run while the login form is the one
' shown.
Imports Globals.clsJS
Imports OleDb
Imports Globals.clsSQL
Imports TelriLio.UI.PopupForms.MessageBox
Imports Globals

Module modGlobal
'Global variables accessible througout the program

'*Constants
    'positions
    Public Const QB As String = "QB"
    Public Const RB As String = "RB"
    Public Const WR As String = "WR"
    Public Const TE As String = "TE"
    Public Const K As String = "K"
    Public Const DEF As String = "D/ST"
    Public Const DE As String = "DE"
    Public Const DT As String = "DT"
    Public Const LB As String = "LB"
    Public Const S As String = "S"
    Public Const CB As String = "CB"

    'controls
    Public Const CONTROLWIDTH As Short = 928
    Public Const CONTROLHEIGHT As Short = 616
    Public Const CONTROLLEFT As Short = 0
    Public Const CONTROLTOP As Short = 0

'*Variables
    'session variables
    Public mbLoggedIn As Boolean
    Public cDatabase As clsDatabase
    Public mlLeagueID As Integer
    Public mbCanDraft As Boolean
    Public mbInDraft As Boolean
    Public mbInSeason As Boolean
    
    ''' <summary>
    ''' Builds a new form from its class name and closes the form currently shown. It then records
    ''' the new form as current and places it in the parent's panel at the fixed size, keeping the
    ''' name in frm.msForm. The old form is closed before the new one is tracked, so the previous
    ''' child is gone before its replacement takes its place.
    ''' </summary>
    Public Sub GetForm(ByRef frm As frmParent, ByRef sForm As String)
        Dim frm1 As System.Windows.Forms.Form
        Select Case sForm
            Case "frmSplash"
                frm1 = New frmSplash
            Case "frmLogin"
                frm1 = New frmLogin
            Case "frmHome"
                frm1 = New frmHome
            Case "frmLeagueSetup"
                frm1 = New frmLeagueSetup
            Case "frmTeamSetup"
                frm1 = New frmTeamSetup
            Case "frmScoreSetup"
                frm1 = New frmScoreSetup
            Case "frmDraft"
                frm1 = New frmDraft
            Case "frmDepthChart"
                frm1 = New frmDepthChart
            Case "frmReports"
                frm1 = New frmReports
            Case "frmKeeper"
                frm1 = New frmKeeper
            Case "frmCompare"
                frm1 = New frmCompare
        End Select
        frm1.MdiParent = frm
        If Not frm.frmCurrent Is Nothing Then frm.frmCurrent.Close()
        frm.frmCurrent = frm1
        frm.msForm = sForm
        frm.pnForm.Controls.Add(frm1)
        frm1.Width = CONTROLWIDTH
        frm1.Height = CONTROLHEIGHT
        frm1.Left = CONTROLLEFT
        frm1.Top = CONTROLTOP
        frm1.Show()
        frm1.Location = New System.Drawing.Point(CONTROLLEFT, CONTROLTOP) ' Mono places an MDI child by cascade as it shows.
    End Sub

    Public Sub LogIn(ByRef frm As frmParent)
        Dim cS As New clsSQL
        Dim RS As OleDbDataReader
        ' The cast assumes the login form is the current form when LogIn is called.
        Dim frmL As frmLogin = frm.frmCurrent
        Dim sFields As String

        ' Tries the connection once more; if it is still closed, the user is told and login stops.
        If Not cDatabase.IsDBOpen Then cDatabase.Connect()

        If Not cDatabase.IsDBOpen Then
            PPZMessageBox.Show("No connection established to telrilio database.  Cannot Login.")
            Exit Sub
        End If

        ' Only the ID and draft status columns are requested. The reader is examined only when
        ' R_League returns True, and a Nothing reader and an empty reader both count as no
        ' matching league.
        sFields = "leaLeagueID, leaDraftStatus"
        If cS.R_League(cDatabase, RS, sFields, 0, frmL.txtLogin.Text, "") = True Then
            If RS Is Nothing Then
               PPZMessageBox.Show("Invalid League.  Either select a valid league or create a new league.")
            Else
                If Not RS.HasRows() Then
                    PPZMessageBox.Show("Invalid League.  Either select a valid league or create a new league.")
                    mbLoggedIn = False
                Else
                    mbLoggedIn = True
                    mlLeagueID = RS("leaLeagueID")
                    ' Draft permission is True only for the exact status "Y"; any other value,
                    ' such as "N", leaves it False.
                    mbCanDraft = RS("leaDraftStatus") = "Y"
                    ' The reader is closed before switching forms, so the cleanup below skips it
                    ' because IsClosed is then True.
                    RS.Close()
                    GetForm(frm, "frmHome")
                End If
            End If
        End If

        'Cleanup database objects
        If Not RS Is Nothing AndAlso Not RS.IsClosed Then RS.Close()
        RS = Nothing
    End Sub

    Public Function LogOut(ByRef frm As frmParent) As Boolean
        If PPZMessageBox.Show("Are you sure you want to logout?", PPZMessageBoxStyle.YesNo) = PPZMessageBoxResult.Yes Then
            ' Assigning Nothing to the Integer sets the league ID to 0.
            mlLeagueID = Nothing
            mbLoggedIn = False
            GetForm(frm, "frmLogin")
			' Answering No falls through and returns the default False, leaving the session and
			' the shown form unchanged.
			Return True
        End If
	End Function

End Module
