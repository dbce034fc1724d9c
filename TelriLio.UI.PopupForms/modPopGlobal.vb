''' <summary>
''' Win32 constants and user32 declarations for restyling native controls. Window styles are read
''' and written through GetWindowLong and SetWindowLong at index GWL_STYLE. SendMessage targets list
''' view headers or progress bar colours.
''' </summary>
Module modPopGlobal

    Public Const GWL_STYLE As Short = (-16)
    Public Const LVM_FIRST As Short = &H1000
    ''' <summary>
    ''' Message IDs are offsets from their family base: LVM_FIRST &amp;H1000 + 31 gives &amp;H101F,
    ''' and WM_USER &amp;H400 + 9 gives &amp;H409.
    ''' </summary>
    Public Const LVM_GETHEADER As Integer = (LVM_FIRST + 31)
    Public Const HDS_BUTTONS As Short = &H2

    Public Const WM_USER As Short = &H400S
    Public Const PBM_SETBARCOLOR As Integer = (WM_USER + 9)
    Public Const CCM_FIRST As Short = &H2000
    Public Const CCM_SETBKCOLOR As Integer = (CCM_FIRST + 1)

    Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" _
        (ByVal hwnd As Integer, _
        ByVal nIndex As Integer, _
        ByVal dwNewLong As Integer) As Integer

    Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer


    ''' <summary>
    ''' Both declarations bind SendMessageA with the same signature. Passing lParam ByRef sends the
    ''' address of the Integer.
    ''' </summary>
    Declare Function SendMessageLong Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer
    Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer

End Module
