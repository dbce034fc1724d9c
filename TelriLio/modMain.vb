' Starts the application. Main wraps SubMain so that any exception escaping startup goes to the
' exception submission form. SubMain also routes unhandled exceptions from other threads and from
' the UI thread to that form. Startup then runs in order: refuse a second instance, show the
' splash, require an open database and honor a /REGISTER argument. Outside the demo, it also
' requires registration, a valid stat database and a database version of at least 350 before the
' parent window opens modally.
#Region "Imports"
Imports PPZUpdater
#End Region

''' <summary>
''' Entry point for the application.
''' </summary>
Module modMain

#Region "Const"
	''' <summary>
	''' Lowest stat database version accepted; a database at 349, for example, gets the update
	''' prompt and then the program exits.
	''' </summary>
	Const REQUIRED_DB_VER As Integer = 350
#End Region

	''' <summary>
	''' Entry point for the application.
	''' </summary>
	Sub Main()
		Try
			SubMain()
		Catch ex As Exception
			HandleUnhandledException(ex)
		End Try
	End Sub

	''' <summary> 
	''' This exists due to the Try..Catch blocks around the Main function, which always hide any errors that occur during development.
	''' </summary>
	Private Sub SubMain()
		Dim frm As System.Windows.Forms.Form
		Try
			AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf OnUnhandledException
			AddHandler Application.ThreadException, AddressOf OnGuiUnhandedException

			' The running process is itself in this list, so a count above 1 means another copy is
			' already open.
			If Process.GetProcessesByName("TelriLio").Length > 1 Then
				TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("This application is already running.")
				Exit Sub
			End If

			Dim splash As New frmSplash()

			' The splash runs modally; the database must be open once it closes, or startup ends.
			splash.ShowDialog()
			splash.Hide()

			splash = Nothing

			If cDatabase Is Nothing OrElse Not cDatabase.IsDBOpen Then
				TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Couldn't open the TelriLio database.")
				Exit Sub
			End If

			XCheckIfUserRegistrationStartup()

			Dim bIsValid As Boolean

			If Not PPZApplication.IsDemoVersion Then
				If Not (Registration.IsRegistered) Then
					bIsValid = Registration.Register()
					If Not bIsValid Then Exit Sub
				End If


				bIsValid = Registration.ValidateStatDB()
				If Not bIsValid Then Exit Sub

				' An out-of-date stat file offers an update but still ends startup, so the program
				' must be started again to run with the updated data.
				If cDatabase.DBVersion < REQUIRED_DB_VER Then
					TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("You must update your stat file before using TelriLio.")
                    TryStatUpdate()
					Exit Sub
				End If
			End If

			frm = New frmParent
			frm.ShowDialog()
		Finally
			frm = Nothing
		End Try
	End Sub

	''' <summary>
	''' Scans every argument, including the executable path at index 0, for an exact case-sensitive
	''' "/REGISTER". A match registers (outside the demo) and then exits the process, so normal
	''' startup never continues.
	''' </summary>
	Private Sub XCheckIfUserRegistrationStartup()
		Dim cmdArgs As String() = Environment.GetCommandLineArgs()

		For i As Integer = 0 To cmdArgs.Length - 1
			If cmdArgs(i).Equals("/REGISTER") Then
				If PPZApplication.IsDemoVersion Then
					TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Registration is not allowed in the demo version.")
				Else
					Call Registration.Register()
				End If
				Environment.Exit(0)
			End If
		Next
	End Sub

    Public Sub TryStatUpdate()
        If PPZApplication.IsDemoVersion Then
            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Stat updates are not allowed in the demo version.")
        Else
            Call StatUpdates.UpdateStats()
        End If
    End Sub


#Region "Error Catching"
	''' <summary>
	''' Both handlers turn their event data into an Exception and pass it to the same submission
	''' form.
	''' </summary>
	Private Sub OnUnhandledException(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
		HandleUnhandledException(CType(e.ExceptionObject, Exception))
	End Sub

	Private Sub OnGuiUnhandedException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
		HandleUnhandledException(e.Exception)
	End Sub

	Private Sub HandleUnhandledException(ByVal ex As Exception)
		TelriLio.UI.PopupForms.ExceptionSubmission.Show(ex)
	End Sub
#End Region
End Module
