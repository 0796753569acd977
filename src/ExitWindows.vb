Imports System.Runtime.InteropServices
Imports System.Diagnostics

''' <summary>
''' Powers off, reboots, logs off or hibernates the machine for the time-up choices of Form1.
''' Power off, reboot and hibernate need SeShutdownPrivilege, so it is enabled first.
''' </summary>
Public Class ExitWindows
    ''' <summary>
    ''' Flag values for ExitWindowsEx's uFlags; log off is 0, so LogOff passes no option bits at
    ''' all.
    ''' </summary>
    Const EWX_LOGOFF As Integer = 0
    Const EWX_REBOOT As Integer = 2
    Const EWX_POWEROFF As Integer = 8
    ''' <summary>
    ''' Access rights for OpenProcessToken: 0x20 Or 0x8 gives 0x28, which lets the token be both
    ''' queried and adjusted.
    ''' </summary>
    Const TOKEN_ADJUST_PRIVILEGES As Integer = &H20
    Const TOKEN_QUERY As Integer = &H8
    Const SE_PRIVILEGE_ENABLED As Integer = 2

    ''' <summary>
    ''' A privilege set with a single entry; Pack 4 puts the 8-byte Luid at offset 4, directly after
    ''' the count, so the structure is 16 bytes and not padded to 24.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=4)> _
    Structure TOKEN_PRIVILEGES
        Dim PrivilegeCount As Integer
        Dim Luid As Long
        Dim Attributes As Integer
    End Structure

    Private Declare Function ExitWindowsEx Lib "user32" (ByVal uFlags As Integer, ByVal dwReason As Integer) As Boolean
    Private Declare Function SetSuspendState Lib "powrprof" (ByVal Hibernate As Boolean, ByVal ForceCritical As Boolean, ByVal DisableWakeEvent As Boolean) As Boolean
    Private Declare Function OpenProcessToken Lib "advapi32" (ByVal ProcessHandle As IntPtr, ByVal DesiredAccess As Integer, ByRef TokenHandle As IntPtr) As Boolean
    ''' <summary>
    ''' The alias chooses the ANSI entry point, so the privilege name is marshalled as an ANSI
    ''' string.
    ''' </summary>
    Private Declare Function LookupPrivilegeValue Lib "advapi32" Alias "LookupPrivilegeValueA" (ByVal lpSystemName As IntPtr, ByVal lpName As String, ByRef lpLuid As Long) As Boolean
    ''' <summary>
    ''' BufferLength 0 and the two null pointers mean the earlier privilege state is not returned.
    ''' </summary>
    Private Declare Function AdjustTokenPrivileges Lib "advapi32" (ByVal TokenHandle As IntPtr, ByVal DisableAllPrivileges As Boolean, ByRef NewState As TOKEN_PRIVILEGES, ByVal BufferLength As Integer, ByVal PreviousState As IntPtr, ByVal ReturnLength As IntPtr) As Boolean

    ''' <summary>
    ''' Opens the current process token, then builds a one-entry set that marks SeShutdownPrivilege
    ''' as enabled and applies it; the privilege stays enabled in the process afterwards.
    ''' </summary>
    Private Sub EnableShutdownPrivilege()
        Dim hToken As IntPtr
        Dim tp As TOKEN_PRIVILEGES
        OpenProcessToken(Process.GetCurrentProcess().Handle, TOKEN_ADJUST_PRIVILEGES Or TOKEN_QUERY, hToken)
        tp.PrivilegeCount = 1
        tp.Attributes = SE_PRIVILEGE_ENABLED
        LookupPrivilegeValue(IntPtr.Zero, "SeShutdownPrivilege", tp.Luid)
        ' DisableAllPrivileges False changes only the listed entry and leaves the token's other
        ' privileges as they are.
        AdjustTokenPrivileges(hToken, False, tp, 0, IntPtr.Zero, IntPtr.Zero)
    End Sub

    Public Sub PowerOff()
        EnableShutdownPrivilege()
        ExitWindowsEx(EWX_POWEROFF, 0)
    End Sub

    Public Sub Reboot()
        EnableShutdownPrivilege()
        ExitWindowsEx(EWX_REBOOT, 0)
    End Sub

    Public Sub LogOff()
        ' Ending the caller's own session needs no shutdown privilege, so it is not enabled here.
        ExitWindowsEx(EWX_LOGOFF, 0)
    End Sub

    Public Sub Hibernate()
        EnableShutdownPrivilege()
        ' True requests hibernation rather than sleep; the two False arguments leave wake events
        ' enabled.
        SetSuspendState(True, False, False)
    End Sub
End Class
