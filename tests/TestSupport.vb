Imports System.Reflection
Imports Globals

''' <summary>
''' What the tests share: a fresh copy of the shipped database where the program looks for it,
''' the program's screens as GetForm joins them, and answers to the modal dialogs they open.
''' </summary>
Friend Module TestSupport
    Private ReadOnly s_Pending As New Queue(Of KeyValuePair(Of String, Action(Of Form)))
    Private WithEvents s_Timer As System.Windows.Forms.Timer

    ''' <summary>
    ''' Replaces the database folder under the program's start-up path with the shipped defaults
    ''' that the build wrote beside the tests, as a first start finds it.
    ''' </summary>
    Public Sub ShippedDatabaseOnly()
        Dim sTarget As String = Path.Combine(TelriLio.PPZApplication.StartupPath, "database")
        Dim sSource As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "database")
        If TelriLio.modGlobal.cDatabase IsNot Nothing Then TelriLio.modGlobal.cDatabase.Disconnect()
        If Directory.Exists(sTarget) Then Directory.Delete(sTarget, True)
        Directory.CreateDirectory(sTarget)
        For Each sFile As String In Directory.GetFiles(sSource, "*.default")
            File.Copy(sFile, Path.Combine(sTarget, Path.GetFileName(sFile)))
        Next
    End Sub

    ''' <summary>A fresh copy of the shipped database, connected to cDatabase as frmSplash does.</summary>
    Public Sub FreshDatabase()
        ShippedDatabaseOnly()
        TelriLio.modGlobal.cDatabase = New clsDatabase
        Assert.True(TelriLio.modGlobal.cDatabase.Connect())
    End Sub

    ''' <summary>The first value of a query on the program's database.</summary>
    Public Function Scalar(ByVal sql As String) As Object
        Dim ds As DataSet = Nothing
        Assert.True(TelriLio.modGlobal.cDatabase.FillData(ds, sql))
        If ds.Tables(0).Rows.Count = 0 Then Return Nothing
        Return ds.Tables(0).Rows(0)(0)
    End Function

    ''' <summary>The rows the program's connection has written so far.</summary>
    Public Function Changes() As Long
        Return CLng(Scalar("SELECT total_changes()"))
    End Function

    ''' <summary>The main window with its current screen, as Sub Main opens it after the splash.</summary>
    Public Function OpenParent() As TelriLio.frmParent
        Dim frm As New TelriLio.frmParent
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>Logs into the league with this code as Enter in the login box does.</summary>
    Public Function LogIn(ByVal sCode As String) As TelriLio.frmParent
        Dim frm As TelriLio.frmParent = OpenParent()
        Dim frmL As TelriLio.frmLogin = CType(frm.frmCurrent, TelriLio.frmLogin)
        frmL.txtLogin.Text = sCode
        TelriLio.modGlobal.LogIn(frm)
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' Runs answer on the next form of this class name to show, once it is up; answers queue in
    ''' the order the program opens its dialogs.
    ''' </summary>
    Public Sub WhenShown(ByVal sFormName As String, ByVal answer As Action(Of Form))
        s_Pending.Enqueue(New KeyValuePair(Of String, Action(Of Form))(sFormName, answer))
        If s_Timer Is Nothing Then
            s_Timer = New System.Windows.Forms.Timer
            s_Timer.Interval = 50
        End If
        s_Timer.Start()
    End Sub

    ''' <summary>Answers the next message box with the button of this caption and keeps its text.</summary>
    Public Sub AnswerMessage(ByVal sButton As String, Optional ByVal shown As List(Of String) = Nothing)
        WhenShown("frmMessageBox", Sub(f)
                                       If shown IsNot Nothing Then shown.Add(FindControl(f, "lblMsg").Text)
                                       ClickButton(f, sButton)
                                   End Sub)
    End Sub

    ''' <summary>Answers Mono's file dialog of dlg as the user does: types the path, clicks its save button.</summary>
    Public Sub AnswerFileDialog(ByVal dlg As FileDialog, ByVal sPath As String)
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        WhenShown("DialogForm", Sub(f)
                                    CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dlg), ComboBox).Text = sPath
                                    CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dlg), Button).PerformClick()
                                End Sub)
    End Sub

    Private Sub s_Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles s_Timer.Tick
        If s_Pending.Count = 0 Then
            s_Timer.Stop()
            Exit Sub
        End If
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso f.GetType().Name = s_Pending.Peek().Key Then
                ' Run after this tick: Mono fires no tick while one runs, so an answer that opens
                ' another dialog would leave that one unanswered.
                f.BeginInvoke(s_Pending.Dequeue().Value, New Object() {f})
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>True when every queued answer has been given.</summary>
    Public Function AllAnswered() As Boolean
        Return s_Pending.Count = 0
    End Function

    Public Sub ClearAnswers()
        s_Pending.Clear()
    End Sub

    ''' <summary>A control of the form by name, searched through its children.</summary>
    Public Function FindControl(ByVal parent As Control, ByVal sName As String) As Control
        Dim found() As Control = parent.Controls.Find(sName, True)
        Assert.True(found.Length > 0, sName & " not found on " & parent.Name)
        Return found(0)
    End Function

    ''' <summary>
    ''' Clicks a PPZButton (by name or caption) the way the mouse does: its label's mouse-up.
    ''' </summary>
    Public Sub ClickButton(ByVal parent As Control, ByVal sNameOrCaption As String)
        Dim btn As SolmeRex.PPZButton = Nothing
        For Each c As Control In XAll(parent)
            Dim b As SolmeRex.PPZButton = TryCast(c, SolmeRex.PPZButton)
            If b IsNot Nothing AndAlso b.Visible AndAlso (b.Name = sNameOrCaption OrElse b.Caption = sNameOrCaption) Then btn = b
        Next
        Assert.True(btn IsNot Nothing, sNameOrCaption & " not found on " & parent.Name)
        btn.GetType().GetMethod("Label1_MouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(btn, New Object() {Nothing, Nothing})
    End Sub

    ''' <summary>A mouse click on a grid cell: down, click and up at the cell's centre.</summary>
    Public Sub ClickCell(ByVal grid As DataGrid, ByVal row As Integer, ByVal col As Integer)
        Dim r As System.Drawing.Rectangle = grid.GetCellBounds(row, col)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)
        XRaise(grid, "OnMouseDown", e)
        XRaise(grid, "OnClick", EventArgs.Empty)
        XRaise(grid, "OnMouseUp", e)
    End Sub

    ''' <summary>Clicks tab index of a PPZTabStrip.</summary>
    Public Sub ClickTab(ByVal strip As Control, ByVal index As Integer)
        XRaise(strip.Controls(index), "OnClick", EventArgs.Empty)
    End Sub

    Private Sub XRaise(ByVal c As Control, ByVal sMethod As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(sMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    Private Iterator Function XAll(ByVal parent As Control) As IEnumerable(Of Control)
        For Each c As Control In parent.Controls
            Yield c
            For Each d As Control In XAll(c)
                Yield d
            Next
        Next
    End Function
End Module
