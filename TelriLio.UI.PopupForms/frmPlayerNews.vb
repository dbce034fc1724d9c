' Shows the text of one news item in a modal dialog. PlayerNews reads the "news" column for the
' given ID, or shows a fixed message when the query fails or returns no rows. It then blocks on
' ShowDialog, and OK only hides the form.
Option Strict Off
Option Explicit On
Friend Class frmPlayerNews
	Private mcDB As Globals.clsDatabase
    Public Sub PlayerNews(ByRef cDB As Globals.clsDatabase, ByVal lNewsID As Integer)
        mcDB = cDB
        Dim cSQL As New Globals.clsSQL
        Dim dsTemp As OleDb.OleDbDataReader
        If cSQL.R_PlayerNewsText(mcDB, dsTemp, lNewsID) Then
            If dsTemp.HasRows Then
                txtNews.Text = dsTemp.Item("news")
            Else
                txtNews.Text = "NO NEWS AVAILABLE"
            End If
        Else
            txtNews.Text = "NO NEWS AVAILABLE"
        End If
        Me.ShowDialog()
        ' The reader stays open while the dialog is up and is closed only after the user dismisses
        ' it.
        If Not dsTemp Is Nothing Then
            If Not dsTemp.IsClosed Then dsTemp.Close()
        End If
        dsTemp = Nothing
        cSQL = Nothing
    End Sub
    Private Sub btnOK_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Hide()

    End Sub
End Class
