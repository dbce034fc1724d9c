' Shows a modal dialog that collects a league name and code, checks the database for a league
' already matching them, and inserts a new league under the next available ID. AddLeague stores
' the database object, blocks in ShowDialog until Add, Enter or Cancel hides the form, then passes
' the ID and the code box text back through its ByRef parameters. The Add button and the Enter key
' share TryAddLeague, and its result in mbOK decides whether the dialog closes.
Imports OleDb
Imports SolmeRex

Partial Friend Class frmAddLeague

    Private mcDB As Globals.clsDatabase
    ''' <summary>
    ''' Result returned by AddLeague, which stays False when Cancel closes the dialog.
    ''' </summary>
    Private mbOK As Boolean
    ''' <summary>
    ''' ID read from the next-ID query and handed back as lLeagueID.
    ''' </summary>
    Private mlLeague As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Function AddLeague(ByRef cDB As Globals.clsDatabase, _
                                 ByRef lLeagueID As Integer, _
                                 ByRef sName As String) As Boolean

        ' Must be set before ShowDialog because TryAddLeague uses it from inside the dialog.
        mcDB = cDB
        Me.ShowDialog()
        lLeagueID = mlLeague
        sName = txtCode.Text

        AddLeague = mbOK
    End Function

    Private Sub btnCancel_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        mbOK = False
        Me.Hide()
    End Sub

    Private Sub btnAdd_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Me.mbOK = TryAddLeague()

        If Me.mbOK Then
            Me.Hide()
        End If
    End Sub

    Private Sub frmAddLeague_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        txtName.Text = ""
        txtCode.Text = ""

    End Sub

    Private Sub txtCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCode.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.mbOK = TryAddLeague()

            If Me.mbOK Then
                Me.Hide()
            End If
        End If
    End Sub

    Private Function TryAddLeague() As Boolean
        Dim oSQL As New Globals.clsSQL
        Dim oRS As OleDbDataReader

        ' Both boxes are required; exiting here returns the function's default False, so the
        ' dialog stays open.
        If txtName.Text = "" Or txtCode.Text = "" Then
            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Must enter a name a code to add a league.")
            Exit Function
        End If

        ' A returned row means this code and name already exist, so the reader is closed and
        ' nothing is inserted.
        If oSQL.R_League(mcDB, oRS, "leaLeagueID", 0, txtCode.Text, txtName.Text) Then
            If oRS.HasRows Then
                TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("This league already exists.  Either login to this league or enter a new league.")
                oRS.Close()
                Exit Function
            End If
        End If

        If oRS IsNot Nothing Then oRS.Close()

        'add the new league
        If oSQL.R_NextLeagueID(mcDB, oRS) Then
            If oRS.HasRows Then
                mlLeague = oRS.Item("NEXT_ID")
            End If

            ' A value of zero or less means no usable next ID was read, so the insert is skipped.
            If mlLeague > 0 Then
                If Not mcDB.IsDBOpen Then Call mcDB.Connect()

                If mcDB.IsDBOpen Then
                    oRS.Close()

                    If oSQL.A_NewLeague(mcDB, mlLeague, txtName.Text, txtCode.Text) Then
                        TryAddLeague = True
                    End If
                End If
            End If
        End If

        ' Final cleanup closes the reader only if an earlier branch has not already closed it.
        If oRS IsNot Nothing AndAlso Not oRS.IsClosed Then oRS.Close()
        oRS = Nothing
    End Function

End Class
