' Shows a modal dialog after an unhandled exception so the user can describe what they were doing,
' then writes an XML report and posts it to a remote error-report endpoint. ExceptionSubmission
' stores the exception in mEx for btnOK_Click to read and waits until OK or Cancel hides the form.
' It then clears mEx and shuts the process down through XShutdown with exit code 1. The OK handler
' builds the report file under the user's application data folder, sends its text as the POST
' body, and deletes the file once the server responds.
Imports System.Xml
Imports System.IO

Imports System.Net


Partial Public Class frmException
    ''' <summary>
    ''' Set only while the dialog is open; btnOK_Click depends on ExceptionSubmission having filled
    ''' it.
    ''' </summary>
    Private mEx As Exception

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub ExceptionSubmission(ByVal ex As Exception)
        Me.lblInfo.Text = "This application has encountered an error." & vbNewLine & vbNewLine & _
                     "Please type what you were doing and click the OK button to send the error to TelriLio."

        Me.txtUserInfo.Text = ""
        mEx = ex

        ' Returns once either button hides the form; shutdown follows in both cases, so Cancel
        ' only skips sending.
        Me.ShowDialog()

        mEx = Nothing

        Me.XShutdown()
    End Sub

    Private Sub XShutdown()
        Try
            TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("The application will now be shut down.")
            ' Any failure here is swallowed, and the caller simply returns.
            System.Environment.Exit(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnOK_Click(ByVal Sender As System.Object, _
                    ByVal e As System.EventArgs) Handles btnOK.Click
        Dim xWriter As XmlTextWriter
        Dim iLine As Integer
        Dim asLines() As String
        Dim sXMLFile As String
        Dim oInFile As StreamReader
        Dim oFile As FileStream
        Dim WReq As HttpWebRequest
        Dim oUri As Uri
        Dim oSW As StreamWriter
        Try
            ' The sortable timestamp has its colons replaced because Windows file names cannot
            ' contain them, giving a name like errYYYY-MM-DDThh-mm-ss.xml.
            sXMLFile = System.Windows.Forms.Application.UserAppDataPath & _
                        String.Format("\err{0}.xml", Date.Now.ToString("s").Replace(":", "-"))
            xWriter = New XmlTextWriter(sXMLFile, Nothing)

            With xWriter
                .WriteStartDocument()
                .Formatting = Formatting.Indented
                .WriteStartElement("UnhandledException")
                ' Replacing T with a space gives the form yyyy-MM-dd HH:mm:ss.
                .WriteElementString("Timestamp", Date.Now.ToString("s").Replace("T", " "))
                .WriteElementString("Type", Trim(mEx.GetType().ToString()))
                .WriteElementString("Message", Trim(mEx.Message))
                .WriteStartElement("StackTrace")
                ' Each stack frame line becomes its own TraceAt element, with its leading
                ' indentation trimmed.
                asLines = Split(mEx.StackTrace, vbNewLine)
                For iLine = LBound(asLines) To UBound(asLines)
                    .WriteElementString("TraceAt", Trim(asLines(iLine)))
                Next
                .WriteEndElement()
                .WriteStartElement("UserInfo")
                asLines = Split(Me.txtUserInfo.Text, vbNewLine)
                For iLine = LBound(asLines) To UBound(asLines)
                    ' RTrim keeps the user's leading indentation but drops trailing spaces.
                    .WriteElementString("InfoLine", RTrim(asLines(iLine)))
                Next
                .WriteEndElement()
                .WriteStartElement("Application")
                .WriteElementString("ProductName", Application.ProductName)
                .WriteElementString("ProductVersion", Application.ProductVersion)
                .WriteElementString("LocalUserAppDataPath", Application.LocalUserAppDataPath)
                .WriteElementString("StartupPath", Application.StartupPath)
                .WriteElementString("UserAppDataPath", Application.UserAppDataPath)
                .WriteEndElement()
                .WriteStartElement("Environment")
                .WriteElementString("MachineName", Environment.MachineName)
                .WriteElementString("OSVersion", Environment.OSVersion.ToString)
                .WriteElementString("CurrentDirectory", Environment.CurrentDirectory)
                .WriteElementString("SystemDirectory", Environment.SystemDirectory)
                .WriteElementString("CommandLine", Environment.CommandLine)
                ' The numeric and Boolean values here are converted to strings by Visual Basic's
                ' implicit conversion, since WriteElementString takes strings.
                .WriteElementString("TickCount", Environment.TickCount)
                .WriteElementString("UserDomainName", Environment.UserDomainName)
                .WriteElementString("UserInteractive", Environment.UserInteractive)
                .WriteElementString("UserName", Environment.UserName)
                .WriteElementString("Version", Environment.Version.ToString)
                .WriteElementString("WorkingSet", Environment.WorkingSet)
                .WriteEndElement()
                .WriteEndElement()
                .WriteEndDocument()
                ' Closing flushes the file so it can be reopened for reading below.
                .Close()
            End With

            'SEND CONTENTS OF XML Error FILE TO TELRILIO SERVER
            oFile = New System.IO.FileStream(sXMLFile, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            oInFile = New System.IO.StreamReader(oFile)

            oUri = New Uri("http://www.errorreports.example/unhandled_exception.php")
            WReq = WebRequest.Create(oUri)
            WReq.Method = "POST"
            'all posted is xml only
            WReq.ContentType = "text/xml"
            WReq.KeepAlive = True
            oSW = New StreamWriter(WReq.GetRequestStream)

            oSW.Write(oInFile.ReadToEnd())
            ' Closing the writer completes the request body before the response is requested.
            oSW.Close()
            ' The response is closed unread; an HTTP error status raises a WebException, which
            ' lands in the Catch.
            WReq.GetResponse().Close()

            oInFile.Close()
            oFile.Close()

            ' Reached only after a successful send, so after any earlier exception the report
            ' stays on disk.
            System.IO.File.Delete(sXMLFile)

        Catch ex As Exception
            MessageBox.PPZMessageBox.Show("The error could not be sent to TelriLio.")
        Finally
            oSW = Nothing
            WReq = Nothing
            oUri = Nothing
            ' Closes the reader and file again in case an exception struck between opening and
            ' closing them; a second Close on these streams has no effect.
            If oInFile IsNot Nothing Then oInFile.Close()
            If oFile IsNot Nothing Then oFile.Close()
            oInFile = Nothing
            oFile = Nothing
            xWriter = Nothing
            ' Hiding in every case lets ShowDialog return, so ExceptionSubmission continues to
            ' shutdown.
            Me.Hide()
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal Sender As System.Object, _
                        ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Nothing is written or sent, but the shutdown in ExceptionSubmission still follows.
        Me.Hide()
    End Sub
End Class
