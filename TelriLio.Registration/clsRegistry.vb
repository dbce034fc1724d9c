Option Explicit On 

Imports Microsoft.Win32
Imports System.Management

''' <summary>A class for handling the TelriLio registration</summary>

Friend Class clsRegistry
    ''' <summary>
    ''' The constructor appends an underscore and the product year to this path, so each product
    ''' year keeps its own set of registration values.
    ''' </summary>
    Private Const REG_PATH As String = "Software\TelriLio\Registration"
    Private Const REG_EMAIL As String = "REG_EMAIL"
    Private Const REG_CODE As String = "REG_CODE"
    Private Const REG_KEY As String = "REG_KEY"

    Private regKey As RegistryKey

    Public Sub New()
        ' CreateSubKey opens the key under LocalMachine, or creates it if it is missing, so the
        ' getters below always have a key to read.
        regKey = Registry.LocalMachine.CreateSubKey(REG_PATH & "_" & TelriLio.PPZApplication.ProductYear)
    End Sub

    Public ReadOnly Property RegistrationCode() As String
        Get
            ' A missing value comes back as an empty string, so IsRegistered still builds and
            ' compares a key instead of failing.
            Return CStr(regKey.GetValue(REG_CODE, ""))
        End Get
    End Property

    Public ReadOnly Property RegistrationEmail() As String
        Get
            Return CStr(regKey.GetValue(REG_EMAIL, ""))
        End Get
    End Property

    Private ReadOnly Property RegistrationKey() As String
        Get
            Return CStr(regKey.GetValue(REG_KEY, ""))
        End Get
    End Property

    Public Sub SaveRegistration(ByVal sEmail As String, ByVal sCode As String)
        regKey.SetValue(REG_EMAIL, sEmail)
        regKey.SetValue(REG_CODE, sCode)
        ' The stored key comes from this email and code plus this machine's volume serial, so
        ' copying the values to another machine makes IsRegistered return False.
        regKey.SetValue(REG_KEY, XMakeKey(sEmail, sCode))
    End Sub

    Public Function IsRegistered() As Boolean
        Dim sEmail As String
        Dim sCode As String
        Dim sKey As String

        sEmail = RegistrationEmail
        sCode = RegistrationCode
        sKey = RegistrationKey

        Return IsValidKey(sEmail, sCode, sKey)
    End Function

    Public Function IsValidKey(ByVal sEmail As String, ByVal sCode As String, ByVal sKey As String) As Boolean
        Return (sKey = XMakeKey(sEmail, sCode))
    End Function

    Public ReadOnly Property MachineID() As String
        Get
            ' WMI reads the volume serial number of drive C:.
            Dim diskDriveInfo As New ManagementObject("Win32_LogicalDisk.DeviceID=""C:""")
            Return diskDriveInfo.Properties("VolumeSerialNumber").Value.ToString
        End Get
    End Property

    Private Function XMakeKey(ByVal sEmail As String, ByVal sCode As String) As String
        Dim nCodeChar As Integer
        Dim nEmailChar As Integer
        Dim nMachineIDChar As Integer
        Dim i As Short
        Dim sMachineID As String

        ' Lowercasing and trimming the email, and trimming the code, keeps case and surrounding
        ' spaces from changing the key.
        sEmail = sEmail.ToLower
        sEmail = sEmail.Trim
        sCode = sCode.Trim

        sMachineID = MachineID.Trim

        ' Each part is a sum of character codes weighted by position. Whatever the variable names
        ' say, the first part comes from the email. Example: "ab" gives 97*1 + 98*2 = 293.
        For i = 0 To sEmail.Length - 1
            nCodeChar = nCodeChar + (AscW(sEmail.Substring(i, 1)) * (i + 1))
        Next
        For i = 0 To sCode.Length - 1
            nEmailChar = nEmailChar + (AscW(sCode.Substring(i, 1)) * (i + 1))
        Next
        For i = 0 To sMachineID.Length - 1
            nMachineIDChar = nMachineIDChar + (AscW(sMachineID.Substring(i, 1)) * (i + 1))
        Next

        Return nCodeChar.ToString & "-" & nEmailChar.ToString & "-" & nMachineIDChar.ToString
    End Function

End Class
