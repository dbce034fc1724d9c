' Writes an HTML report file through one StreamWriter that all the methods share. OpenFile must
' run first, because it creates report.html in the given folder and the writer. HTMLHeader then
' writes the head, the title and the centred heading from the values of Title and Header at that
' moment, and opens the body. The table, row, cell and formatting methods append tags in exactly
' the order the caller invokes them. HTMLFooter closes the body and the document and closes the
' stream. No method escapes the text it writes, so callers pass markup through as-is.
Option Strict Off
Option Explicit On

Namespace Globals
Public Class clsHTMLReport
    ''' <summary>
    ''' Set only by OpenFile; every writer method dereferences it, so calling any of them before a
    ''' successful OpenFile fails.
    ''' </summary>
    Private sStream As IO.StreamWriter
    Private msTitle As String
    Private msHeader As String
    Private msFileName As String
    '
    Public Property Title() As String
        Get
            Title = msTitle
        End Get
        Set(ByVal Value As String)
            msTitle = Value
        End Set
    End Property
    Public Property Header() As String
        Get
            Header = msHeader
        End Get
        Set(ByVal Value As String)
            msHeader = Value
        End Set
    End Property
    '
    Function FileName() As String
        FileName = msFileName
    End Function
    ''' <summary>
    ''' The file is "report.html" in the folder sPath. An existing file is overwritten. Any error
    ''' returns False.
    ''' </summary>
    Function OpenFile(ByVal sPath As String) As Boolean
        '
        On Error GoTo ProcError
        '
        msFileName = IO.Path.Combine(sPath, "report.html")
        ' Create a new html file.
        sStream = New IO.StreamWriter(msFileName, False)
        ' Reached only when the path combine and the writer creation both succeed; otherwise
        ' ProcError leaves the default False.
        OpenFile = True
        Exit Function
        '
ProcError:
        '
    End Function
    Public Sub HTMLHeader()
        '
        sStream.WriteLine("<HTML>")
        sStream.WriteLine("<HEAD>")
        sStream.WriteLine("<TITLE>" & msTitle & "</TITLE>")
        sStream.WriteLine("</HEAD>")
        ' Add a blank line.
        sStream.WriteLine(sStream.NewLine)
        ' Add a header
        sStream.WriteLine("<H1><CENTER> " & msHeader & " </CENTER></H1>")
        ' Add code to note the color of the text and background
        sStream.WriteLine("<BODY TEXT=#000000 BGCOLOR=#FFFFFF>")
        '
    End Sub
    Public Sub HTMLFooter()
        sStream.WriteLine("</BODY>")
        sStream.WriteLine("</HTML>")
        ' Closing the writer releases the file, so any write after the footer throws instead of
        ' appending.
        sStream.Close()
    End Sub
    '
    Public Sub WritePicture(ByVal sPath As String)
        ' Add a picture.
        sStream.WriteLine("<CENTER>")
        ' The image is always sized 514 by 93, whatever the real picture dimensions are.
        sStream.WriteLine("<img src=""" & sPath & """ width=""514"" height= ""93"" </A>")
        sStream.WriteLine("</CENTER>")
    End Sub
    ''' <summary>
    ''' Padding and spacing are strings placed inside single-quoted attributes, so a call with no
    ''' arguments gives CELLPADDING='1' CELLSPACING='1'.
    ''' </summary>
    Public Sub StartTable(Optional ByVal sCellPadding As String = "1", Optional ByVal sCellSpacing As String = "1")
        ' Add code to the code of the web page to create a table
        sStream.WriteLine("<TABLE WIDTH='100%' CELLPADDING='" & sCellPadding & "' CELLSPACING='" & sCellSpacing & "' BGCOLOR='#FFFFFF' BORDER='1'>")
    End Sub
    Public Sub StartBold()
        sStream.WriteLine("<B>")
    End Sub
    Public Sub EndBold()
        sStream.WriteLine("</B>")
    End Sub
    Public Sub StartItalic()
        sStream.WriteLine("<i>")
    End Sub
    Public Sub EndItalic()
        sStream.WriteLine("</i>")
    End Sub
    '
    Public Sub WriteNewColumn(ByVal sColumnName As String, Optional ByVal sAlign As String = "middle", Optional ByVal sColSpan As String = "1", Optional ByVal sFontsize As String = "3", Optional ByVal bFontBold As Boolean = False, Optional ByVal bAsHeader As Boolean = False, Optional ByVal bNoWrap As Boolean = False)
        Dim sTag As String
        Dim sNoWrap As String
        '
        If bAsHeader = True Then
            sTag = "TH"
        Else
            sTag = "TD"
        End If
        ' When bNoWrap is False, sNoWrap stays Nothing, which concatenates as an empty string and
        ' leaves no attribute.
        If bNoWrap = True Then
            sNoWrap = " NOWRAP"
        End If
        '
        sStream.WriteLine("        <" & sTag & " align=" & sAlign & " colspan=" & sColSpan & sNoWrap & "><FONT SIZE=" & sFontsize & ">")
        sStream.WriteLine(IIf(bFontBold = True, "<B>", "") & sColumnName & IIf(bFontBold = True, "</B>", ""))
        sStream.WriteLine("</FONT></" & sTag & ">")
    End Sub
    '
    Public Sub WriteDetailLine(ByVal sDetailText As String, Optional ByRef sFontsize As String = "2")
        ' Blank or whitespace-only text is replaced by &nbsp; so the cell is never empty.
        If Trim(sDetailText) = "" Then sDetailText = "&nbsp;"
        ' Unlike WriteNewColumn, the font size here is written in double quotes.
        sStream.WriteLine("        <TD><FONT SIZE=""" & sFontsize & """>")
        sStream.WriteLine(sDetailText)
        sStream.WriteLine("</FONT></TD>")
    End Sub
    Public Sub WriteEnter()
        sStream.WriteLine("<br>")
    End Sub
    ''' <summary>
    ''' Writes lValue non-breaking-space entities, one per line; a count of zero or less writes
    ''' nothing.
    ''' </summary>
    Private Sub WriteSpaces(ByVal lValue As Integer)
        Dim x As Short
        '
        For x = 1 To lValue
            sStream.WriteLine("&nbsp")
        Next
    End Sub
    Public Sub WriteNewRow()
        sStream.WriteLine("    <TR>")
    End Sub
    Public Sub WriteEndRow()
        sStream.WriteLine("    </TR>")
    End Sub
    Public Sub CloseTable()
        sStream.WriteLine("</TABLE>")
    End Sub
    '
End Class
End Namespace
