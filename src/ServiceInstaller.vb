Imports System.ComponentModel
Imports System.Runtime.InteropServices

''' <summary>
''' Installs, uninstalls, starts, stops and reads the state of Windows services through the
''' Service Control Manager. A refusal raises a Win32Exception that carries the manager's error.
''' </summary>
Public Module ServiceInstaller

    ''' <summary>
    ''' SERVICE_STATUS.dwCurrentState, and NotFound for a service the manager does not know.
    ''' </summary>
    Public Enum ServiceState
        ''' <summary>
        ''' Values 1 to 7 equal the dwCurrentState codes the manager reports, so GetServiceStatus
        ''' converts with a plain cast; 0 is not one of those codes, which leaves it free for a
        ''' service the manager does not know.
        ''' </summary>
        NotFound = 0
        Stopped = 1
        StartPending = 2
        StopPending = 3
        Running = 4
        ContinuePending = 5
        PausePending = 6
        Paused = 7
    End Enum

    ''' <summary>
    ''' Sequential layout keeps the seven 32-bit fields in declaration order, 28 bytes in all, as
    ''' the native calls expect when the structure is passed by reference.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure SERVICE_STATUS
        Public dwServiceType As Integer
        Public dwCurrentState As Integer
        Public dwControlsAccepted As Integer
        Public dwWin32ExitCode As Integer
        Public dwServiceSpecificExitCode As Integer
        Public dwCheckPoint As Integer
        Public dwWaitHint As Integer
    End Structure

    ''' <summary>
    ''' Access rights are combined with Or: opening an existing service needs only the connect
    ''' right, and only InstallAndStart asks the manager for the create right as well.
    ''' </summary>
    Private Const SC_MANAGER_CONNECT As Integer = &H1
    Private Const SC_MANAGER_CREATE_SERVICE As Integer = &H2
    Private Const SERVICE_QUERY_STATUS As Integer = &H4
    Private Const SERVICE_START As Integer = &H10
    Private Const SERVICE_STOP As Integer = &H20
    Private Const SERVICE_DELETE As Integer = &H10000
    Private Const SERVICE_WIN32_OWN_PROCESS As Integer = &H10
    Private Const SERVICE_AUTO_START As Integer = 2
    Private Const SERVICE_ERROR_NORMAL As Integer = 1
    Private Const SERVICE_CONTROL_STOP As Integer = 1
    Private Const ERROR_SERVICE_DOES_NOT_EXIST As Integer = 1060

    ''' <summary>
    ''' SetLastError True makes the runtime keep each call's Win32 error, which the parameterless
    ''' Win32Exception constructor used throughout this module then reads.
    ''' </summary>
    <DllImport("advapi32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Private Function OpenSCManagerW(ByVal lpMachineName As String, ByVal lpDatabaseName As String, ByVal dwDesiredAccess As Integer) As IntPtr
    End Function

    <DllImport("advapi32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Private Function OpenServiceW(ByVal hSCManager As IntPtr, ByVal lpServiceName As String, ByVal dwDesiredAccess As Integer) As IntPtr
    End Function

    <DllImport("advapi32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Private Function CreateServiceW(ByVal hSCManager As IntPtr, ByVal lpServiceName As String, ByVal lpDisplayName As String, ByVal dwDesiredAccess As Integer, ByVal dwServiceType As Integer, ByVal dwStartType As Integer, ByVal dwErrorControl As Integer, ByVal lpBinaryPathName As String, ByVal lpLoadOrderGroup As String, ByVal lpdwTagId As IntPtr, ByVal lpDependencies As String, ByVal lpServiceStartName As String, ByVal lpPassword As String) As IntPtr
    End Function

    <DllImport("advapi32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Private Function StartServiceW(ByVal hService As IntPtr, ByVal dwNumServiceArgs As Integer, ByVal lpServiceArgVectors As IntPtr) As Boolean
    End Function

    <DllImport("advapi32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Private Function ControlService(ByVal hService As IntPtr, ByVal dwControl As Integer, ByRef lpServiceStatus As SERVICE_STATUS) As Boolean
    End Function

    <DllImport("advapi32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Private Function QueryServiceStatus(ByVal hService As IntPtr, ByRef lpServiceStatus As SERVICE_STATUS) As Boolean
    End Function

    <DllImport("advapi32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Private Function DeleteService(ByVal hService As IntPtr) As Boolean
    End Function

    <DllImport("advapi32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Private Function CloseServiceHandle(ByVal hSCObject As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Any manager error other than the missing-service one propagates from GetServiceStatus, so
    ''' False means only that the manager reported the service absent.
    ''' </summary>
    Public Function ServiceIsInstalled(ByVal serviceName As String) As Boolean
        Return GetServiceStatus(serviceName) <> ServiceState.NotFound
    End Function

    Public Function GetServiceStatus(ByVal serviceName As String) As ServiceState
        Dim status As New SERVICE_STATUS
        Try
            ' The lambda captures status, so the structure QueryServiceStatus fills by reference
            ' is the one read after OnService returns; for example a dwCurrentState of 4 comes
            ' back as Running.
            OnService(serviceName, SERVICE_QUERY_STATUS, Sub(service) Check(QueryServiceStatus(service, status)))
        Catch ex As Win32Exception When ex.NativeErrorCode = ERROR_SERVICE_DOES_NOT_EXIST
            ' Only error 1060, raised when OpenServiceW finds no service of that name, becomes
            ' NotFound; a failed manager open or a failed query still throws.
            Return ServiceState.NotFound
        End Try
        Return CType(status.dwCurrentState, ServiceState)
    End Function

    ''' <summary>
    ''' Registers the service to start automatically with Windows, then starts it.
    ''' </summary>
    Public Sub InstallAndStart(ByVal serviceName As String, ByVal displayName As String, ByVal fileName As String)
        Dim manager As IntPtr = OpenManager(SC_MANAGER_CONNECT Or SC_MANAGER_CREATE_SERVICE)
        Try
            ' Passing Nothing for the account name and password runs the service as LocalSystem;
            ' the handle asks only for start and query rights and is closed at once, because
            ' StartService reopens the service by name.
            Dim service As IntPtr = CreateServiceW(manager, serviceName, displayName, SERVICE_START Or SERVICE_QUERY_STATUS, _
                                                   SERVICE_WIN32_OWN_PROCESS, SERVICE_AUTO_START, SERVICE_ERROR_NORMAL, _
                                                   fileName, Nothing, IntPtr.Zero, Nothing, Nothing, Nothing)
            If service = IntPtr.Zero Then Throw New Win32Exception()
            CloseServiceHandle(service)
        Finally
            CloseServiceHandle(manager)
        End Try
        ' Runs after both handles are closed; if starting fails the exception propagates and the
        ' service stays installed, so repeating the install would then be refused because the name
        ' exists.
        StartService(serviceName)
    End Sub

    ''' <summary>
    ''' Stops the service where it runs, then removes it.
    ''' </summary>
    Public Sub Uninstall(ByVal serviceName As String)
        Dim status As New SERVICE_STATUS
        OnService(serviceName, SERVICE_STOP Or SERVICE_DELETE, _
                  Sub(service)
                      ' The stop result is not checked, so a service that is already stopped is
                      ' still deleted; only a failed delete raises an error.
                      ControlService(service, SERVICE_CONTROL_STOP, status)
                      Check(DeleteService(service))
                  End Sub)
    End Sub

    Public Sub StartService(ByVal serviceName As String)
        OnService(serviceName, SERVICE_START, Sub(service) Check(StartServiceW(service, 0, IntPtr.Zero)))
    End Sub

    Public Sub StopService(ByVal serviceName As String)
        Dim status As New SERVICE_STATUS
        ' The status the manager returns with the stop is not read; only success or failure
        ' matters here.
        OnService(serviceName, SERVICE_STOP, Sub(service) Check(ControlService(service, SERVICE_CONTROL_STOP, status)))
    End Sub

    Private Function OpenManager(ByVal access As Integer) As IntPtr
        ' Nothing for the machine and database names opens the manager of the local computer and
        ' its active database.
        Dim manager As IntPtr = OpenSCManagerW(Nothing, Nothing, access)
        If manager = IntPtr.Zero Then Throw New Win32Exception()
        Return manager
    End Function

    ''' <summary>
    ''' Opens the service with the given access, runs the action on its handle, then closes the
    ''' service and manager handles.
    ''' </summary>
    Private Sub OnService(ByVal serviceName As String, ByVal access As Integer, ByVal action As Action(Of IntPtr))
        Dim manager As IntPtr = OpenManager(SC_MANAGER_CONNECT)
        Try
            Dim service As IntPtr = OpenServiceW(manager, serviceName, access)
            ' Opening fails with 1060 for an unknown name, which GetServiceStatus turns into
            ' NotFound and every other caller passes on.
            If service = IntPtr.Zero Then Throw New Win32Exception()
            Try
                ' The nested Finally blocks close the service handle before the manager handle,
                ' and both are closed even when the action throws.
                action(service)
            Finally
                CloseServiceHandle(service)
            End Try
        Finally
            CloseServiceHandle(manager)
        End Try
    End Sub

    ''' <summary>
    ''' Raises the manager's error when the call just made failed.
    ''' </summary>
    Private Sub Check(ByVal succeeded As Boolean)
        ' Must run straight after the native call, before any other call can replace the stored
        ' Win32 error.
        If Not succeeded Then Throw New Win32Exception()
    End Sub
End Module
