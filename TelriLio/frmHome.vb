Option Explicit On

#Region "Imports"
#End Region

Friend Class frmHome
    Inherits System.Windows.Forms.Form
#Region "Class Variables"
    Private msFileName As String 'Used when exporting to HTML to hold the file name
#End Region

#Region "Window Events"

    Private Sub btnClose_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' If the form has no parent, ParentForm is Nothing and LogOut receives Nothing.
        Dim myParentForm As frmParent = CType(Me.ParentForm, frmParent)
        ' The form closes only when LogOut returns True; otherwise it stays open.
        If LogOut(myParentForm) Then
            Me.Close()
        End If
    End Sub

    ' Injuries report button
    Private Sub btnInjuries_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnInjuries.Click
        ' Disable the save and print buttons because they are no longer valid as soon as the user clicks another button
        btnSave.Enabled = False
        btnPrint.Enabled = False

        Dim oSql As Globals.clsSQL = New Globals.clsSQL()
        Dim oReport As Globals.clsHTMLReport = New Globals.clsHTMLReport()
        Dim oReader As OleDb.OleDbDataReader
        If Not oSql.R_Last100PlayerInjuries(cDatabase, oReader) Then
            UI.PopupForms.MessageBox.PPZMessageBox.Show("There was a problem reading the injury data.")
            ' On failure the buttons stay disabled and the browser keeps showing the previous
            ' page.
            Exit Sub
        End If

        With oReport
            ' Open the HTML report file
            .OpenFile(PPZApplication.StartupPath)
            ' Save copies from this path, so it always points at the report file generated most
            ' recently.
            msFileName = .FileName

            ' Put the report title
            .HTMLHeader()
            .WritePicture(PPZApplication.ReportHeaderImage)
            .StartTable("5")
            .WriteNewColumn("DATE")
            .WriteNewColumn("TEAM")
            .WriteNewColumn("PLAYER")
            .WriteNewColumn("INJURY INFO")
            .WriteNewColumn("STATUS")
            .WriteNewColumn("FOR GAME DATE")
            .WriteNewColumn("FOR GAME WEEK")

            If oReader.HasRows Then
                ' The first row is written before any Read call, so the reader must come back
                ' already positioned on its first row; reading a column of an unpositioned
                ' OleDbDataReader throws.
                Do
                    .WriteNewRow()
                    ' It is possible that the reader will have a NULL value in the for game columns
                    .WriteDetailLine(oReader("injury_date"))
                    .WriteDetailLine(oReader("team_alias"))
                    ' CType to String throws on a NULL first_name.
                    .WriteDetailLine(CType(oReader("first_name"), String) & " " & oReader("last_name"))
                    .WriteDetailLine(oReader("injury_info"))
                    .WriteDetailLine(oReader("injury_status"))
                    ' Writing an empty cell instead of skipping it keeps each row at seven cells,
                    ' matching the seven headers.
                    If IsDBNull(oReader("game_for_status_date")) Then
                        .WriteDetailLine("")
                    Else
                        .WriteDetailLine(oReader("game_for_status_date"))
                    End If
                    If IsDBNull(oReader("game_for_status_week")) Then
                        .WriteDetailLine("")
                    Else
                        .WriteDetailLine(oReader("game_for_status_week"))
                    End If
                    .WriteEndRow()
                Loop While oReader.Read()
            End If

            ' Close the table and the file
            .CloseTable()
            ' The file is finished before navigation because the browser loads it from disk.
            .HTMLFooter()
            ' Display the report in the web browser control
            wb.Navigate2(.FileName)
        End With
        oReader.Close()
        oReader = Nothing
    End Sub

    ' Latest news report button
    Private Sub btnNews_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnNews.Click
        ' Disable the save and print buttons because they are no longer valid as soon as the user clicks another button
        btnSave.Enabled = False
        btnPrint.Enabled = False

        Dim oSql As Globals.clsSQL = New Globals.clsSQL()
        Dim oReport As Globals.clsHTMLReport = New Globals.clsHTMLReport()
        Dim oReader As OleDb.OleDbDataReader
        If Not oSql.R_Last100PlayerNews(cDatabase, oReader) Then
            UI.PopupForms.MessageBox.PPZMessageBox.Show("There was a problem reading the news data.")
            Exit Sub
        End If

        With oReport
            ' Open the HTML report file
            .OpenFile(PPZApplication.StartupPath)
            msFileName = .FileName

            ' Put the report title
            .HTMLHeader()
            .WritePicture(PPZApplication.ReportHeaderImage)
            .StartTable("5")
            .WriteNewColumn("DATE")
            .WriteNewColumn("TEAM")
            .WriteNewColumn("PLAYER")
            .WriteNewColumn("NEWS")
            .WriteNewColumn("ADVISE")

            ' With no rows, only the header row is written, so the report still opens.
            If oReader.HasRows Then
                Do
                    .WriteNewRow()
                    .WriteDetailLine(oReader("news_date"))
                    .WriteDetailLine(oReader("team_alias"))
                    .WriteDetailLine(CType(oReader("first_name"), String) & " " & oReader("last_name"))
                    .WriteDetailLine(oReader("news"))
                    .WriteDetailLine(oReader("news_advise"))
                    .WriteEndRow()
                Loop While oReader.Read()
            End If

            ' Close the table and the file
            .CloseTable()
            .HTMLFooter()
            ' Display the report in the web browser control
            wb.Navigate2(.FileName)
        End With
        oReader.Close()
        oReader = Nothing
    End Sub

    ' Latest player transactions report button
    Private Sub btnTransactions_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnTransactions.Click
        ' Disable the save and print buttons because they are no longer valid as soon as the user clicks another button
        btnSave.Enabled = False
        btnPrint.Enabled = False

        Dim oSql As Globals.clsSQL = New Globals.clsSQL()
        Dim oReport As Globals.clsHTMLReport = New Globals.clsHTMLReport()
        Dim oReader As OleDb.OleDbDataReader
        If Not oSql.R_Last100PlayerTransactions(cDatabase, oReader) Then
            UI.PopupForms.MessageBox.PPZMessageBox.Show("There was a problem reading the transaction data.")
            Exit Sub
        End If

        With oReport
            ' Open the HTML report file
            .OpenFile(PPZApplication.StartupPath)
            msFileName = .FileName

            ' Put the report title
            .HTMLHeader()
            .WritePicture(PPZApplication.ReportHeaderImage)
            .StartTable("5")
            .WriteNewColumn("DATE")
            .WriteNewColumn("TEAM")
            .WriteNewColumn("PLAYER")
            .WriteNewColumn("TRANSACTION TYPE")
            .WriteNewColumn("DESCRIPTION")

            If oReader.HasRows Then
                Do
                    .WriteNewRow()
                    .WriteDetailLine(oReader("trans_date"))
                    .WriteDetailLine(oReader("team_alias"))
                    .WriteDetailLine(CType(oReader("first_name"), String) & " " & oReader("last_name"))
                    .WriteDetailLine(oReader("trans_type"))
                    .WriteDetailLine(oReader("trans_desc"))
                    .WriteEndRow()
                Loop While oReader.Read()
            End If

            ' Close the table and the file
            .CloseTable()
            .HTMLFooter()
            ' Display the report in the web browser control
            wb.Navigate2(.FileName)
        End With
        oReader.Close()
        oReader = Nothing
    End Sub
#End Region

#Region "Form Events"
    Private Sub frmHome_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Save and Print stay off until NavigateComplete2 fires for a loaded page.
        btnSave.Enabled = False
        btnPrint.Enabled = False
        wb.Navigate2(PPZApplication.DefaultHTMLPage)

        ' Show the latest player news
        btnNews_Click(btnNews, New System.EventArgs())
    End Sub

    Private Sub btnPrint_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' This prints whatever document the browser currently holds, through the user's print
        ' dialog, not the file in msFileName.
        wb.ExecWB(SHDocVw.OLECMDID.OLECMDID_PRINT, SHDocVw.OLECMDEXECOPT.OLECMDEXECOPT_PROMPTUSER)
    End Sub

    Private Sub btnSave_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        sd.Title = "Save TelriLio Report"
        ' This presets the dialog with the full path of the generated file.
        sd.FileName = msFileName
        sd.Filter = "Html Files (*.html)|*.html"
        If sd.ShowDialog() = DialogResult.OK AndAlso Not String.Equals(System.IO.Path.GetFullPath(sd.FileName), System.IO.Path.GetFullPath(msFileName), StringComparison.OrdinalIgnoreCase) Then
            ' The generated file is copied rather than moved, so it stays available for another
            ' save. Overwrite is allowed because the dialog already asked about an existing
            ' target.
            System.IO.File.Copy(msFileName, sd.FileName, True)
        End If
    End Sub

    ''' <summary>
    ''' This fires for every finished navigation, including the default page. It is what re-enables
    ''' Save and Print once the browser shows a new report.
    ''' </summary>
    Private Sub wb_NavigateComplete2(ByVal eventSender As System.Object, ByVal eventArgs As AxSHDocVw.DWebBrowserEvents2_NavigateComplete2Event) Handles wb.NavigateComplete2
        btnSave.Enabled = Not String.IsNullOrEmpty(msFileName)
        btnPrint.Enabled = True
    End Sub
#End Region
End Class
