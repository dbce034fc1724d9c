' Defines the result values and button styles of the PPZ message box, each numbered from zero in
' declaration order.
Namespace MessageBox
    Public Enum PPZMessageBoxResult
        OK = 0
        Cancel = 1
        Yes = 2
        No = 3
    End Enum

    Public Enum PPZMessageBoxStyle
        OKOnly = 0
        OKCancel = 1
        YesNo = 2
        YesNoCancel = 3
    End Enum
End Namespace
