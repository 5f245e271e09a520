' Declares native entry points: RegSaveKey from Advapi32 and three functions from
' BakBotSystem.dll, along with service start-type constants and the local-system account name.
' String parameters are marshalled as VBByRefStr, so the native side can write back into the
' caller's VB string.
Imports System.Runtime.InteropServices

Public Class Win32Api

    ''' <summary>
    ''' These match the Windows SERVICE_*_START values 0 to 4 and are passed as the integer start
    ''' type.
    ''' </summary>
    Public Const SERVICE_BOOT_START As Short = &H0
    Public Const SERVICE_SYSTEM_START As Short = &H1
    Public Const SERVICE_AUTO_START As Short = &H2
    Public Const SERVICE_DEMAND_START As Short = &H3
    Public Const SERVICE_DISABLED As Short = &H4
    Public Const SERVICE_LOCAL_SYSTEM As String = "LocalSystem"

    Declare Auto Function RegSaveKey Lib "Advapi32.dll" (ByVal hKey As Integer, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpFile As String, ByVal lpSecurityAttributes As Integer) As Integer

    Declare Sub Test Lib "BakBotSystem.dll" (<MarshalAs(UnmanagedType.VBByRefStr)> ByRef sTest As String, ByRef nErgebnis As Integer)
    Declare Function GetServiceConfig Lib "BakBotSystem.dll" (<MarshalAs(UnmanagedType.VBByRefStr)> ByRef sServiceName As String, ByRef ServiceStartType As Integer, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef sAccountName As String) As Integer
    Declare Function ChangeServiceConfig Lib "BakBotSystem.dll" (<MarshalAs(UnmanagedType.VBByRefStr)> ByRef sServiceName As String, ByVal ServiceStartType As Integer, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef sAccountName As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef sPassword As String) As Integer

End Class
