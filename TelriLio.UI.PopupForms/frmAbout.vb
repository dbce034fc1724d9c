' Runs the about dialog: AboutTelriLio puts the product version and the database's version and
' creation date into one label, then blocks in ShowDialog until OK is pressed.
Imports TelriLio

Partial Friend Class frmAbout
    Inherits TelriLio.UI.PopupForms.PPZPopup

#Region " Public Methods"
    Public Sub AboutTelriLio(ByRef cDB As Globals.clsDatabase)

        lblVersion.Text = "TelriLio Version " & PPZApplication.ProductVersion & vbCrLf & "Stat Version " & cDB.DBVersion & " as of " & cDB.DBCreateDate
        Me.ShowDialog()

    End Sub
#End Region

#Region " Private Subs" ' ************************************************************************************************* Private Subs 

    Private Sub btnOK_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Hiding ends the modal ShowDialog, so the shared Show wrapper can then close and dispose
        ' the form.
        Me.Hide()

    End Sub
#End Region

End Class
