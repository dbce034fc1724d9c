Imports TelriLio.UI.PopupForms.MessageBox
Imports System.Data.SqlClient

Public Class StatUpdates
    Public Shared Sub UpdateStats()
        Dim DL As New frmUpdate
        DL.UpdateStats()
        DL.Close()
        DL = Nothing
    End Sub
End Class
