''' <summary>A class for handling the TelriLio registration</summary>

Public Class Registration

    ''' <summary>Show the registration dialog.</summary>
    Public Shared Function Register() As Boolean
        Dim frm As New frmRegister
        Dim bResult As Boolean

        bResult = frm.Register
        frm.Close()
        frm = Nothing

        Return bResult
    End Function

    Public Shared Function IsRegistered() As Boolean
        Dim reg As New clsRegistry
        Dim bResult As Boolean

        bResult = reg.IsRegistered
        reg = Nothing

        Return bResult
    End Function

    Public Shared Function ValidateStatDB() As Boolean
        If Not XValidateStatDB() Then
            UI.PopupForms.MessageBox.PPZMessageBox.Show("Could not validate stat database.")
            Return False
        End If
        Return True
    End Function

    Private Shared Function XValidateStatDB() As Boolean
        'This is currently set up to work only with the stats database.
        Dim rReader As OleDb.OleDbDataReader = Nothing
        Dim clsReg As clsRegistry = Nothing
        Dim oDatabase As Globals.clsDatabase = Nothing
        Dim oSQL As Globals.clsSQL = Nothing
        Dim bValidated As Boolean
        Dim sRegistrationCode As String

        Try
            clsReg = New clsRegistry
            oDatabase = New Globals.clsDatabase
            oSQL = New Globals.clsSQL

            sRegistrationCode = clsReg.RegistrationCode

            'Make sure we have a connection to the database
            If oDatabase.Connect = False Then Return False

            Do
                'If we get an excelction with the SQL statement return false.
                If oSQL.R_RegCode(oDatabase, rReader) = False Then Return False

                'If we have any rows, we compare codes.
                If rReader.HasRows = True Then
                    'Move through the table.
                    Do
                        'Compare the registration code from the computer with ones out of the table.
                        If rReader.Item("regCode") = sRegistrationCode Then Return True
                    Loop Until rReader.Read = False
                    'If we got through the whole table return false.
                    Return False

                    'We only want to check once. So if we already did nothing return false.
                ElseIf bValidated = True Then
                    'If we get to this point the table has been updated and is empty, but the code couldn't be validated.
                    Return False

                Else
                    'If there is no data in the table update the table data.
                    'Close the reader so that we can update the table.
                    rReader.Close()

                    'Attempt to update the table. If there is an exception, return false.
                    If oSQL.A_RegCode(oDatabase, sRegistrationCode) = False Then Return False

                    'Record that we have done a table update and finished checking.
                    bValidated = True
                End If
            Loop Until bValidated = True

        Finally
            rReader = Nothing
            clsReg = Nothing
            oSQL = Nothing
            oDatabase = Nothing
        End Try
    End Function

End Class
