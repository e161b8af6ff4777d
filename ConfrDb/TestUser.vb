' Declares the ANSI LogonUser function from advapi32.dll as a private member of TestUser.
Imports Microsoft.VisualBasic.CallType
Imports System.Runtime.InteropServices
Public Class TestUser
    Private Declare Function LogonUser Lib "advapi32.dll" Alias _
"LogonUserA" (ByVal lpszUsername As  _
String, ByVal lpszDomain As String, ByVal lpszPassword As  _
String, ByVal dwLogonType As Long, ByVal dwLogonProvider As  _
Long, ByVal phToken As Long) As Long

End Class
