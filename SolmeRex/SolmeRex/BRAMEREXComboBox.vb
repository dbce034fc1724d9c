' A combo box whose entries each carry an integer ID, a display name and an optional database
' name, packed into a private structure whose ToString supplies the shown text. Items go in
' through AddItem, and the selection properties cast the current item back to that structure to
' hand out one field.
Imports System.Windows.Forms
Namespace SolmeRex
Public Class PPZComboBox

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ' enhancements
    '   indexing code

    Private Structure ComboBoxType
        ' combo box control internal structure

        Public ID As Integer
        Public Name As String
        Public DBName As String

        Public Sub New(ByVal _ID As Integer, ByVal _Name As String, Optional ByVal _DBName As String = "")
            Me.ID = _ID
            Me.Name = _Name
            Me.DBName = _DBName
        End Sub

        Public Overrides Function toString() As String
            Return Me.Name
        End Function
    End Structure

    ''' <summary>
    ''' With nothing selected, casting Nothing to the structure yields its default, so this returns
    ''' 0 and the two text properties return Nothing.
    ''' </summary>
    Public Property IDSelected() As Integer
        Get
            With CType(Me.SelectedItem, ComboBoxType)
                Return .ID
            End With
        End Get
        Set(ByVal Value As Integer)

        End Set
    End Property

    Public Property DBTextSelected() As String
        Get
            With CType(Me.SelectedItem, ComboBoxType)
                Return .DBName
            End With
        End Get
        Set(ByVal Value As String)

        End Set
    End Property

    Public Property TextSelected() As String
        Get
            With CType(Me.SelectedItem, ComboBoxType)
                Return .Name
            End With
        End Get
        Set(ByVal Value As String)

        End Set
    End Property

    Public Sub AddItem(ByVal ID As Integer, ByVal Text As String, Optional ByVal DBName As String = "")
        Me.Items.Add(New ComboBoxType(ID, Text, DBName))
    End Sub

    ''' <summary>
    ''' ID here is a list position, not an item's stored ID, and out-of-range positions are ignored.
    ''' Remove drops the first entry equal to the copy read, so with duplicate fields an earlier
    ''' twin goes instead.
    ''' </summary>
    Public Sub RemoveItem(ByVal ID As Integer)
        If ID < 0 OrElse ID >= Me.Items.Count Then Exit Sub

        Dim Value As ComboBoxType = CType(Me.Items(ID), ComboBoxType)
        Me.Items.Remove(Value)
    End Sub
End Class

End Namespace
