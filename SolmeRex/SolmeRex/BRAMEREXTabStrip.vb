' Draws a row or column of clickable labels that act as tabs inside the control, and tracks which
' one was last clicked. Captions and keys live in two parallel arrays. Any change to the count,
' width, position, captions or keys calls SetTabStructure, which disposes every child label and
' builds new ones from those arrays, so child index always equals tab index. The Resize handler
' pins the control's size to that layout, and a click recolours the tabs before raising TabClick.
Imports System.Windows.Forms
Imports System.ComponentModel
Namespace SolmeRex

#Region " Tab Strip Control"

' ################################################
' ################################################
' 
' TabStripControl
' 
' ################################################
' ################################################

Public Class PPZTabStrip

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Dim Tab1 As New Label

        'Defaults the height and width to 70w x 20h
        Me.Height = m_def_Height
        Me.Width = m_def_Width

        Tab1.Width = m_def_Width
        Tab1.Height = m_def_Height
        Tab1.ForeColor = m_ForeColor
        Tab1.Left = 0
        Tab1.Top = 0

        ' Starts with one tab so that Controls(0), index 0 and one slot in each array exist before
        ' any property reads them.
        m_Tabs = 1
        m_TabWidth = m_def_Width
        ReDim Preserve arrText(0)
        ReDim Preserve arrKey(0)
        arrText(0) = "Caption 0"
        arrKey(0) = "Key 1"
        SetTabStructure()
    End Sub

    Private Const m_def_Width = 70
    Private Const m_def_Height = 20
    ''' <summary>
    ''' Index of the selected tab, also used directly as the child index into Controls.
    ''' </summary>
    Private m_Index As Integer
    Private m_ForeColor As System.Drawing.Color = Drawing.Color.Black
    Private m_Tabs As Integer
    ''' <summary>
    ''' Defaults to vTabHorizontal, the enum's zero value.
    ''' </summary>
    Private m_TabPosition As vTabPosition
    Private m_TabWidth As Integer
    Private m_Font As System.Drawing.Font = New Font("Arial", 8)

    ''' <summary>
    ''' Parallel arrays of captions and keys, one slot per tab; they must hold at least m_Tabs
    ''' entries whenever the labels are rebuilt.
    ''' </summary>
    Private arrText() As String
    Private arrKey() As String

    Enum vTabPosition
        vTabHorizontal = 0
        vTabVertical = 1
    End Enum

    Public Overrides Property Font() As System.Drawing.Font
        Get
            Font = m_Font
        End Get
        Set(ByVal Value As System.Drawing.Font)
            MyBase.Font = Value
            m_Font = Value
            Dim lCount As Integer
            ' Assumes the first m_Tabs children are the tab labels, which SetTabStructure sets up;
            ' labels change in place without a rebuild.
            For lCount = 0 To m_Tabs - 1
                Me.Controls(lCount).Font = Value
            Next lCount
        End Set
    End Property

    Public Overrides Property ForeColor() As System.Drawing.Color
        Get
            ForeColor = m_ForeColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            MyBase.ForeColor = Value
            m_ForeColor = Value
            Dim lCount As Integer
            ' m_ForeColor is also what later rebuilds use, though a click resets all tabs to
            ' black.
            For lCount = 0 To m_Tabs - 1
                Me.Controls(lCount).ForeColor = m_ForeColor
            Next lCount
        End Set
    End Property
    '-------------------------------------------------------
    '-------------------- TabWidth -------------------------
    '-------------------------------------------------------
    Public Property TabWidth() As Integer
        Get
            TabWidth = m_TabWidth
        End Get
        Set(ByVal Value As Integer)
            ' Each label takes this width; a horizontal strip becomes TabWidth times the tab count
            ' wide.
            m_TabWidth = Value
            SetTabStructure()
        End Set
    End Property
    '-------------------------------------------------------
    '-------------------- TabPosition ----------------------
    '-------------------------------------------------------
    Public Property TabPosition() As vTabPosition
        Get
            TabPosition = m_TabPosition
        End Get
        Set(ByVal Value As vTabPosition)
            m_TabPosition = Value
            SetTabStructure()
        End Set
    End Property

    '-------------------------------------------------------
    '-------------------- TotalTabs ------------------------
    '-------------------------------------------------------
    Public Property TotalTabs() As Integer
        Get
            TotalTabs = m_Tabs
        End Get
        Set(ByVal Value As Integer)
            ' Counts below one are ignored, so at least one tab and Controls(0) always exist.
            If Value < 1 Then Exit Property
            m_Tabs = Value
            ' A selection past the new last tab falls back to the first tab.
            If m_Index > m_Tabs - 1 Then m_Index = 0
            ' Preserve keeps the existing captions and keys; added slots hold Nothing until
            ' SetTabPage fills them.
            ReDim Preserve arrText(m_Tabs - 1)
            ReDim Preserve arrKey(m_Tabs - 1)
            SetTabStructure()
            ' For example, 70-wide labels and 3 tabs give 210. Changing Width raises Resize, whose
            ' handler resets the size from the tab position, so a vertical strip ends up one tab
            ' wide again.
            Me.Width = Me.Controls.Item(0).Width * m_Tabs
        End Set
    End Property

    '-------------------------------------------------------
    '--------------- TabText -------------------------------
    '-------------------------------------------------------
    Public Property TabText() As String()
        Get
            ' Returns the live array, so edits to it reach the labels only at the next rebuild.
            TabText = arrText
        End Get
        Set(ByVal Value() As String)
            ' The array replaces the current one as given and needs at least TotalTabs elements,
            ' because SetTabStructure reads one entry per tab.
            arrText = Value
            SetTabStructure()
        End Set
    End Property
    '-------------------------------------------------------
    '--------------- TabKey -------------------------------
    '-------------------------------------------------------
    Public Property TabKey() As String()
        Get
            TabKey = arrKey
        End Get
        Set(ByVal Value() As String)
            ' Same length rule as TabText: at least TotalTabs entries.
            arrKey = Value
            SetTabStructure()
        End Set
    End Property


    '-------------------------------------------------------
    '------------------ SelectedTabText --------------------
    '-------------------------------------------------------
    <Browsable(False)>
    Public ReadOnly Property SelectedTabText() As String
        Get
            SelectedTabText = Me.Controls(m_Index).Text
        End Get
    End Property
    '-------------------------------------------------------
    '------------------ SelectedTabKey ---------------------
    '-------------------------------------------------------
    <Browsable(False)>
    Public ReadOnly Property SelectedTabKey() As String
        Get
            ' Tag is an Object holding the key string and is converted to String on return.
            SelectedTabKey = Me.Controls(m_Index).Tag
        End Get
    End Property
    '-------------------------------------------------------
    '------------------ SelectedTabIndex -------------------
    '-------------------------------------------------------
    <Browsable(False)>
    Public ReadOnly Property SelectedTabIndex() As Integer
        Get
            SelectedTabIndex = m_Index
        End Get
    End Property


    '-------------------------------------------------------
    '------------------ SetTabPage -------------------------
    '-------------------------------------------------------
    Public Sub SetTabPage(ByVal Index As Integer, ByVal sCaption As String, ByVal sKey As String)
        If Index < 0 Then Exit Sub
        ' Index must fall inside both arrays and the current tab count, otherwise nothing changes.
        If (UBound(arrText) < Index) Or (UBound(arrKey) < Index) Or (Index >= m_Tabs) Then Exit Sub
        ' Label and arrays are written alike, so the change survives the next rebuild.
        Me.Controls(Index).Text = sCaption
        Me.Controls(Index).Tag = sKey
        arrText(Index) = sCaption
        arrKey(Index) = sKey
    End Sub

    Public Sub GetTabPage(ByVal Index As Integer, ByRef sCaption As String, ByRef sKey As String)
        If Index < 0 Then Exit Sub
        ' Reads straight from the labels; an out-of-range index leaves sCaption and sKey as the
        ' caller passed them.
        If (UBound(arrText) < Index) Or (UBound(arrKey) < Index) Then Exit Sub
        sCaption = Me.Controls(Index).Text
        sKey = Me.Controls(Index).Tag
    End Sub

    '-------------------------------------------------------
    '------------------ AddTabPage -------------------------
    '-------------------------------------------------------
    Public Sub AddTabPage(ByVal sCaption As String, ByVal sKey As String)
        ' Grows both arrays by one and fills the new last slot before TotalTabs rebuilds. For
        ' example, with 2 tabs the arrays grow to indexes 0 to 2, slot 2 gets the new caption and
        ' key, and TotalTabs becomes 3, whose own ReDim keeps that size.
        ReDim Preserve arrText(m_Tabs)
        ReDim Preserve arrKey(m_Tabs)
        arrText(m_Tabs) = sCaption
        arrKey(m_Tabs) = sKey
        Me.TotalTabs = m_Tabs + 1
    End Sub

    '====================================================================================
    '       Private Functions and Subs
    '====================================================================================
    '-------------------------------------------------------
    '------------------ UnloadTabObjects -------------------
    '-------------------------------------------------------
    Private Sub UnloadTabObjects()
        Dim I As Integer
        If Me.Controls.Count < 1 Then Exit Sub
        ' Each disposed label drops out of Controls, so walking from the end keeps the remaining
        ' indexes valid.
        For I = (Me.Controls.Count - 1) To 0 Step -1
            Me.Controls(I).Dispose()
        Next I
    End Sub


    '-------------------------------------------------------
    '------------------ SetTabStructure --------------------
    '-------------------------------------------------------
    Private Sub SetTabStructure()
        Dim lCount As Integer
        Dim NewTab As Label
        Dim LeftGap As Long
        Dim FieldTop As Long

        ' Nothing is built for a zero count, so the arrays are never read with no tabs.
        If m_Tabs < 1 Then Exit Sub

        ' All old labels go first, so Controls holds only the new set and each click handler below
        ' is attached to a fresh label.
        UnloadTabObjects()

        LeftGap = m_TabWidth
        FieldTop = 0
        For lCount = 0 To m_Tabs - 1
            NewTab = New Label
            NewTab.Visible = True

            NewTab.Font = m_Font
            NewTab.Width = LeftGap
            NewTab.ForeColor = m_ForeColor
            NewTab.TextAlign = Drawing.ContentAlignment.MiddleCenter
            NewTab.Text = arrText(lCount)
            NewTab.Tag = arrKey(lCount)

            ' Horizontal tabs sit side by side at TabWidth times their index; vertical tabs stack
            ' from the top, each taking the label's own height plus a 5-pixel gap.
            If m_TabPosition = vTabPosition.vTabHorizontal Then
                NewTab.Left = LeftGap * lCount
            ElseIf m_TabPosition = vTabPosition.vTabVertical Then
                NewTab.Top = FieldTop
                ' With three vertical tabs of height h, the tops are 0, h+5 and 2h+10, and
                ' FieldTop ends at 3h+15, which becomes the control's height.
                FieldTop = FieldTop + NewTab.Height + 5
            End If
            Me.Controls.Add(NewTab)
            AddHandler NewTab.Click, AddressOf Me.TabPageClicked
            AddHandler NewTab.MouseEnter, AddressOf Me.TabMouseEnter
            AddHandler NewTab.MouseLeave, AddressOf Me.TabMouseLeave
        Next lCount

        Me.Width = IIf(m_TabPosition = vTabPosition.vTabHorizontal, m_TabWidth * m_Tabs, m_TabWidth)
        ' NewTab is the last label built, which exists because m_Tabs is at least one here.
        Me.Height = IIf(m_TabPosition = vTabPosition.vTabHorizontal, NewTab.Height, FieldTop)
    End Sub
    '******************************************************************************************
    '*************************************** Events *******************************************
    '******************************************************************************************
    Public Event TabClick(ByVal sender As Object, ByVal e As System.EventArgs)
    '-------------------------------------------------------
    '----------------------- UserControl1_Resize -----------
    '-------------------------------------------------------
    Private Sub UserControl1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Pins the control to the tab layout whenever anything resizes it, with the defaults used
        ' while no labels exist; the vertical height h times tabs plus 5 per tab matches the
        ' FieldTop total from SetTabStructure.
        If Me.Controls.Count < 1 Then
            Me.Width = m_def_Width
            Me.Height = m_def_Height
        Else
            Me.Width = IIf(m_TabPosition = vTabPosition.vTabHorizontal, m_TabWidth * m_Tabs, m_TabWidth)
            Me.Height = IIf(m_TabPosition = vTabPosition.vTabHorizontal, Me.Controls(0).Height, Me.Controls(0).Height * m_Tabs + m_Tabs * 5)
        End If
    End Sub
    '-------------------------------------------------------
    '----------------------- TabPageClicked ----------------
    '-------------------------------------------------------
    Private Sub TabPageClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The clicked label's child index is its tab index because labels are added in tab order.
        m_Index = Me.Controls.GetChildIndex(sender)

        Dim con As Control
        For Each con In Me.Controls
            ' Every tab goes back to black, not to the ForeColor property value, before the chosen
            ' one is highlighted.
            con.ForeColor = Color.Black
        Next

        Me.Controls(m_Index).ForeColor = ColorTranslator.FromOle(RGB(120, 255, 156))
        ' Handlers read the new selection through the SelectedTab properties; e is the label's own
        ' click argument passed on.
        RaiseEvent TabClick(Me, e)
    End Sub
    '-------------------------------------------------------
    '----------------------- TabMouseEnter -----------------
    '-------------------------------------------------------
    Private Sub TabMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' sender is typed Object, so this assignment is late bound.
        sender.ForeColor = ColorTranslator.FromOle(RGB(120, 255, 156))
    End Sub
    '-------------------------------------------------------
    '----------------------- TabMouseLeave -----------------
    '-------------------------------------------------------
    Private Sub TabMouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The selected tab keeps its highlight when the mouse leaves it.
        If Me.Controls(m_Index) Is sender Then Exit Sub
        sender.ForeColor = Color.Black
    End Sub
End Class

#End Region

End Namespace
