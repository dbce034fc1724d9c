' Main window that starts the app, routes the pop-up menu to the other screens and closes the
' database when the app exits. On load it records whether the season is active and opens the login
' form. Each menu handler is wired to two controls and either calls GetForm with a form name or
' opens a pop-up, mostly only once mbLoggedIn is True. It relies on shared values this class does
' not declare: mbLoggedIn, mbInseason, cDatabase and mlLeagueID.
Imports TelriLio.Globals
Imports TelriLio.UI.PopupForms
Imports System.ComponentModel
Imports Microsoft.Win32

Friend Class frmParent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Drag state for moving the window by PictureBox1: set on left-button press and cleared on
    ''' release; the offsets hold the cursor position inside PictureBox1 at the press.
    ''' </summary>
    Private mbDragging As Boolean
    Private mnOffsetX As Integer
    Private mnOffsetY As Integer

    Friend msForm As String
    Friend frmCurrent As Form
    Private f As Form

    'The current state of the window.
    Public nWinState As Short

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Event Handlers"

    ''' <summary>
    ''' The IsDBOpen guard matters because btnEnd_Click already disconnects before calling Close,
    ''' which raises this event again.
    ''' </summary>
    Private Sub frmParent_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
        If cDatabase.IsDBOpen Then cDatabase.Disconnect()
    End Sub
    Private Sub frmParent_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'sets mbinseason variable to determine if in offseason
        mbInseason = XIsInSeason()

        'STARTUP FORM
        HelpProvider1.HelpNamespace = PPZApplication.HelpFile
        ' Login comes first; the logged-in menu handlers do nothing until mbLoggedIn becomes True.
        Call GetForm(Me, "frmLogin")
    End Sub
    Private Sub frmParent_Closing(ByVal eventSender As System.Object, ByVal eventArgs As CancelEventArgs) Handles MyBase.Closing
        ' The round trip through Short leaves Cancel unchanged (True becomes -1 and back to True),
        ' so closing is never cancelled here.
        Dim Cancel As Short = CShort(eventArgs.Cancel)
        eventArgs.Cancel = CBool(Cancel)
    End Sub
    Private Sub btnEnd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEnd.Click
        ' Only a Yes answer disconnects and closes; any other answer leaves the app running.
        If TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("Are you sure you want to exit?", TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxStyle.YesNo) = TelriLio.UI.PopupForms.MessageBox.PPZMessageBoxResult.Yes Then
            cDatabase.Disconnect()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Each menu handler serves two controls whose numbers need not match, e.g. MenuItem4 and
    ''' mnuItem7 both open frmReports.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click, mnuItem1.Click
        If mbLoggedIn = True Then
            Call GetForm(Me, "frmLeagueSetup")
            ' Hide the menu panel after navigating so it does not cover the newly loaded form.
            pnlMenu.Visible = False
        End If
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click, mnuItem2.Click
        If mbLoggedIn = True Then
            Call GetForm(Me, "frmTeamSetup")
            pnlMenu.Visible = False
        End If
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click, mnuItem3.Click
        If mbLoggedIn = True Then
            Call GetForm(Me, "frmScoreSetup")
            pnlMenu.Visible = False
        End If
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click, mnuItem7.Click
        If mbLoggedIn = True Then
            Call GetForm(Me, "frmReports")
            pnlMenu.Visible = False
        End If
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click, mnuItem4.Click
        If mbLoggedIn = True Then
            Call GetForm(Me, "frmDepthChart")
            pnlMenu.Visible = False
        End If
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem6.Click, mnuItem6.Click
        If mbLoggedIn = True Then
            Call GetForm(Me, "frmDraft")
            pnlMenu.Visible = False
        End If
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem7.Click, mnuItem8.Click
        If mbLoggedIn = True Then
            Call GetForm(Me, "frmCompare")
            pnlMenu.Visible = False
        End If
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem8.Click, mnuItem5.Click
        If mbLoggedIn = True Then
            Call GetForm(Me, "frmKeeper")
            pnlMenu.Visible = False
        End If
    End Sub

    Private Sub mnuItem9_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click, mnuItem9.Click
        If mbLoggedIn = True Then
            pnlMenu.Visible = False
            ' The panel is hidden before the pop-up opens, so it is not left showing behind it.
            TelriLio.UI.PopupForms.AboutTelriLio.Show(cDatabase)
        End If
    End Sub

    Private Sub mnuItem10_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click, mnuItem10.Click
        If mbLoggedIn = True Then
            pnlMenu.Visible = False
            'checks for registry key to see if the usere installed the PDA application
            If XCheckPDARegistryKey() Then
                TelriLio.UI.PopupForms.PDASetup.Show(cDatabase, mlLeagueID)
            Else
                TelriLio.UI.PopupForms.MessageBox.PPZMessageBox.Show("The PDA application is not installed." & vbCrLf & "Please download the application from www.pda-app.example")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlike the other menu items, stat update and help are not gated on mbLoggedIn.
    ''' </summary>
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click, mnuItem11.Click
        TryStatUpdate()
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click, mnuItem12.Click
        Help.ShowHelp(Me, PPZApplication.HelpFile)
    End Sub
    Private Sub imgMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgMenu.Click
        ' Clicking the menu image toggles the panel, but only after login.
        If mbLoggedIn = True Then pnlMenu.Visible = Not pnlMenu.Visible
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        pnlMenu.Visible = False
    End Sub
    Private Sub pnlMenu_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlMenu.MouseLeave
        ' The panel also closes as soon as the mouse leaves it.
        pnlMenu.Visible = False
    End Sub

#Region "Moving the form"
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            mbDragging = True
            mnOffsetX = e.X
            mnOffsetY = e.Y
        End If
    End Sub
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If mbDragging = True Then
            ' e.X is relative to PictureBox1, which moves with the form, so the press offset stays
            ' fixed: with Left 100, press at X 10 and move to X 15, Left becomes 15 + 100 - 10 =
            ' 105.
            Me.Left = e.X + Me.Left - mnOffsetX
            Me.Top = e.Y + Me.Top - mnOffsetY
        End If
    End Sub
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            mbDragging = False
        End If
    End Sub
#End Region

#End Region

#Region "Methods"

    'CHECK TO SEE IF THE PDA APPLICATION IS INSTALLED ON USER COMP.
    Private Function XCheckPDARegistryKey() As Boolean
        Dim bSetup As Boolean

        Try
            Using registryKey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\TelriLio", False)
                ' A missing PDAsetup value defaults to "False", and only the exact string "True"
                ' counts. If the key is absent, OpenSubKey returns Nothing, GetValue throws, and
                ' the Catch returns False.
                bSetup = CBool(IIf(registryKey.GetValue("PDAsetup", "False") = "True", True, False))
                Return bSetup
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    'CHECKS TO SEE IF IT IS THE REGULAR SEASON
    Private Function XIsInSeason() As Boolean
        Dim oDataReader As OleDb.OleDbDataReader

        ' Any runtime error jumps to the label below, which returns False.
        On Error GoTo SUB_GrabHomeInformation_Err

        Dim clsSQL As New Globals.clsSQL

        If clsSQL.R_IsInSeason(cDatabase, oDataReader) Then
            If oDataReader.HasRows Then
                ' Any positive season value passes, so the Year(Now) comparison never decides the
                ' result alone: season 0 gives False and season 3 gives True.
                If oDataReader.Item("season") = Year(Now) Or oDataReader.Item("season") > 0 Then
                    XIsInSeason = True
                    oDataReader.Close()
                    oDataReader = Nothing
                    Exit Function
                End If
            End If
        End If
        oDataReader.Close()
        oDataReader = Nothing

' Reached both by errors and by the normal not-in-season path after the reader is closed, so both
' yield False.
SUB_GrabHomeInformation_Err:
        XIsInSeason = False

    End Function

#End Region

End Class
