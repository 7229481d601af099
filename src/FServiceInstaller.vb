' A Windows Forms screen that lets an operator install, uninstall, start and stop two Windows
' services (a data service and an image service) and suspend or resume the jobs each one runs.
' Service control goes through the imported ServiceInstaller helpers, while job lists and the
' suspended flag are read and written through Config. After every service action,
' DisplayServiceState re-reads the service's installed state and rewrites its status label and
' install-button caption. Its Boolean result decides whether that same button installs or
' uninstalls. The refresh handler picks a service by tab index, so it assumes the data tab comes
' first and the image tab second.
Imports QVSServicesInstaller.ServiceInstaller
Imports QVSConfiguration
Imports QVSConfiguration.EnumSets

Public Class FServiceInstaller
    ''' <summary>
    ''' Each name is used as both the service name and the display name when installing, and as a
    ''' Select Case key in DisplayServiceState, so it must match the name of the installed service
    ''' exactly.
    ''' </summary>
    Private Const DATA_SERVICE_NAME As String = "QVSDataService"
    Private Const IMAGE_SERVICE_NAME As String = "QVSImageService"

    ''' <summary>
    ''' Toggles the Suspended parameter of the job in the first selected row on the active tab. The
    ''' config write happens first, and the grid cell is flipped only when the write reports
    ''' success, so a failed write leaves the grid showing the stored value. The data grid keeps the
    ''' flag in column 2 and the image grid in column 3, matching the layouts built by LoadDataJobs
    ''' and LoadImageJobs.
    ''' </summary>
    Private Sub SuspendOrUnsuspend(ByVal sender As System.Object, _
                         ByVal e As System.EventArgs) Handles tsbtnSuspendJob.Click
        ' If the service supports it we allow operator to suspend process

        ' Which tab is selected?
        Dim job As String = ""
        Dim selectedTab As String = ""

        ' The tab is matched by page Name rather than index, so this still works after Load
        ' removes a tab page.
        selectedTab = TabControl1.SelectedTab.Name
        If selectedTab = tabDataSvc.Name Then
            ' With no row selected nothing happens and no message is shown.
            If dgvDataJobs.SelectedRows.Count > 0 Then
                job = dgvDataJobs.SelectedRows(0).Cells(0).Value.ToString
                ' Is it currently suspended?
                If Not CBool(dgvDataJobs.SelectedRows(0).Cells(2).Value) Then
                    ' For example, an unticked cell writes "1" and then ticks the cell; a ticked
                    ' cell writes "0" and then unticks it.
                    If Config().SetDataJobParameter(job, DataJobParams.Suspended, "1") Then
                        dgvDataJobs.SelectedRows(0).Cells(2).Value = True
                    Else
                        MessageBox.Show("Failed to change.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    If Config().SetDataJobParameter(job, DataJobParams.Suspended, "0") Then
                        dgvDataJobs.SelectedRows(0).Cells(2).Value = False
                    Else
                        MessageBox.Show("Failed to change.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            End If
        ElseIf selectedTab = tabImgSvc.Name Then
            If dgvImageJobs.SelectedRows.Count > 0 Then
                job = dgvImageJobs.SelectedRows(0).Cells(0).Value.ToString
                ' Is it currently suspended?
                If Not CBool(dgvImageJobs.SelectedRows(0).Cells(3).Value) Then
                    If Config().SetImageJobParameter(job, ImageJobParams.Suspended, "1") Then
                        dgvImageJobs.SelectedRows(0).Cells(3).Value = True
                    Else
                        MessageBox.Show("Failed to change.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    If Config().SetImageJobParameter(job, ImageJobParams.Suspended, "0") Then
                        dgvImageJobs.SelectedRows(0).Cells(3).Value = False
                    Else
                        MessageBox.Show("Failed to change.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            End If
        Else
            ' Any tab other than the data or image tab ends up here.
            MessageBox.Show("Not applicable to this service.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
    End Sub

    ' Refresh the screen
    Private Sub tsbtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnRefresh.Click
        ' Only the status label and button caption are refreshed; the job grids are not reloaded.
        ' Any index other than 0 or 1 does nothing.
        Select Case TabControl1.SelectedIndex
            Case 0
                DisplayServiceState(DATA_SERVICE_NAME)
            Case 1
                DisplayServiceState(IMAGE_SERVICE_NAME)
        End Select
    End Sub

    Private Sub tsbtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnExit.Click
        Me.Close()
    End Sub

    ' Start a web page providing info
    Private Sub tsbnHelp_Click(ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) Handles tsbnHelp.Click

        Dim webpage As String = ""

        ' The help address is held in the button's Tag, and Process.Start hands it to the shell's
        ' default handler. Launch failures are caught and shown rather than thrown.
        If tsbnHelp.Tag IsNot Nothing Then
            webpage = tsbnHelp.Tag.ToString
            Try
                Process.Start(webpage)
            Catch ex As Exception
                MessageBox.Show("Sorry, something went wrong: [" & ex.Message & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        Else
            MessageBox.Show("Sorry, something went wrong - no info available.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ' Install or remove service
    Private Sub InstallDataServices(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInstallDataSvc.Click
        Dim jobs As List(Of String)


        ' A False result means the service is not installed, so this click installs it; True means
        ' the same button uninstalls it.
        If DisplayServiceState(DATA_SERVICE_NAME) = False Then
            ' Check a job exists before installing the service
            jobs = Config.GetDataJobsList(False, False)
            ' An empty list offers to unsuspend four named data jobs. Each failure is reported on
            ' its own and the remaining jobs are still attempted. Installation goes ahead whether
            ' the operator answers Yes or No.
            If jobs.Count = 0 Then
                If MessageBox.Show("No data jobs were found that are able to run. Do you want to switch the basic jobs on?", _
                                   AppTitle, _
                                   MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                    ' Set the data jobs that are likely required - US07M1, EMSC, NEWZ and AUST
                    If Config.SetDataJobParameter("US07M1", EnumSets.DataJobParams.Suspended, "0") = False Then
                        MessageBox.Show("Failed to turn on USGS", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    If Config.SetDataJobParameter("EMSC", EnumSets.DataJobParams.Suspended, "0") = False Then
                        MessageBox.Show("Failed to turn on EMSC", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    If Config.SetDataJobParameter("NEWZ", EnumSets.DataJobParams.Suspended, "0") = False Then
                        MessageBox.Show("Failed to turn on GeoNet", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    If Config.SetDataJobParameter("AUST", EnumSets.DataJobParams.Suspended, "0") = False Then
                        MessageBox.Show("Failed to turn on GeoScience", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            End If
            ' OK, we can install the data service
            Dim path As String = My.Application.Info.DirectoryPath & "\QVSDataService.exe"
            ' The service executable is expected in this program's own directory. An exception
            ' from either installing or starting is reported with an administrator hint, and the
            ' state is refreshed afterwards either way, so a service that installed but failed to
            ' start shows as installed.
            Try
                InstallAndStart(DATA_SERVICE_NAME, _
                                DATA_SERVICE_NAME, _
                                path)
            Catch ex As Exception
                MessageBox.Show("Failed to install or start the data service. Did you 'Run As Administrator'? " & _
                                "Failing to do so can cause this error.", _
                                "Service Manager", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
            End Try
            DisplayServiceState(DATA_SERVICE_NAME)
        Else
            ' Uninstall is not wrapped in Try, so any exception it throws leaves this click
            ' handler unhandled.
            Uninstall(DATA_SERVICE_NAME)
            DisplayServiceState(DATA_SERVICE_NAME)
        End If
    End Sub

    Private Sub InstallImageServices(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInstallImageSvc.Click
        If DisplayServiceState(IMAGE_SERVICE_NAME) = False Then
            ' OK, we can install the image service
            Dim path As String = My.Application.Info.DirectoryPath & "\QVSImageService.exe"
            Try
                InstallAndStart(IMAGE_SERVICE_NAME, _
                                IMAGE_SERVICE_NAME, _
                                path)
            Catch ex As Exception
                MessageBox.Show("Failed to install or start the image service. Did you 'Run As Administrator'? " & _
                                "Failing to do so can cause this error.", _
                                "Service Manager", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
            End Try
            DisplayServiceState(IMAGE_SERVICE_NAME)
        Else
            Uninstall(IMAGE_SERVICE_NAME)
            DisplayServiceState(IMAGE_SERVICE_NAME)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the service is installed; in that case the label shows the name of
    ''' the ServiceState value. A name other than the two constants changes no controls but still
    ''' returns the installed result.
    ''' </summary>
    Private Function DisplayServiceState(ByVal ServiceName As String) As Boolean
        ' Set blurb in form for whether the specified service is installed / not installed.
        Dim state As ServiceState
        Dim outcome As Boolean = False

        If QVSServicesInstaller.ServiceInstaller.ServiceIsInstalled(ServiceName) = False Then
            Select Case ServiceName
                Case DATA_SERVICE_NAME
                    lblDataServiceState.Text = "Not installed"
                    cmdInstallDataSvc.Text = "Install the QVS Data Service"
                Case IMAGE_SERVICE_NAME
                    lblImageServiceState.Text = "Not installed"
                    cmdInstallImageSvc.Text = "Install the QVS Image Service"
            End Select
        Else
            state = QVSServicesInstaller.ServiceInstaller.GetServiceStatus(ServiceName)
            outcome = True
            Select Case ServiceName
                Case DATA_SERVICE_NAME
                    lblDataServiceState.Text = state.ToString
                    cmdInstallDataSvc.Text = "Uninstall the QVS Data Service"
                Case IMAGE_SERVICE_NAME
                    lblImageServiceState.Text = state.ToString
                    cmdInstallImageSvc.Text = "Uninstall the QVS Image Service"
            End Select
        End If
        Return outcome
    End Function

    ''' <summary>
    ''' Exceptions from starting or stopping are swallowed, so the refreshed label is the operator's
    ''' only feedback.
    ''' </summary>
    Private Sub StartDataService(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStartDataService.Click
        Try
            StartService(DATA_SERVICE_NAME)
        Catch ex As Exception
            ' do nothing
        End Try
        DisplayServiceState(DATA_SERVICE_NAME)
    End Sub

    Private Sub StopDataService(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStopDataService.Click
        Try
            StopService(DATA_SERVICE_NAME)
        Catch ex As Exception
            ' do nothing
        End Try
        DisplayServiceState(DATA_SERVICE_NAME)
    End Sub

    Private Sub StartImageService(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStartImageSrv.Click
        Try
            StartService(IMAGE_SERVICE_NAME)
        Catch ex As Exception
            ' do nothing
        End Try
        DisplayServiceState(IMAGE_SERVICE_NAME)
    End Sub

    Private Sub StopImageService(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStopImageSvc.Click
        Try
            StopService(IMAGE_SERVICE_NAME)
        Catch ex As Exception
            ' do nothing
        End Try
        DisplayServiceState(IMAGE_SERVICE_NAME)
    End Sub

    Private Sub FServiceInstaller_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The current colours are passed to CreateColourValue, and the form then applies whatever
        ' values the two variables hold afterwards.
        Dim backCol As Color = Me.BackColor
        Dim foreCol As Color = Me.ForeColor

        ' Create the colour values for background and text.
        CreateColourValue(backCol, foreCol)
        ForeColor = foreCol
        BackColor = backCol

        ' Load the jobs into the data grids - NOTE this is not visible if neither
        ' service is installed
        LoadDataJobs()
        ' The grids are filled only here. Afterwards, only the suspend toggle changes them. The
        ' tab removal that follows needs at least three tab pages at design time, otherwise
        ' RemoveAt throws.
        LoadImageJobs()

        ' Remove the blog service for now
        TabControl1.TabPages.RemoveAt(2)

        ' Get service names hard-coded, check status and set the labels for each service
        DisplayServiceState(DATA_SERVICE_NAME)
        ' This sets the labels and button captions for both services at start-up, so each install
        ' button shows the right caption before it is first clicked.
        DisplayServiceState(IMAGE_SERVICE_NAME)

    End Sub

    ''' <summary>
    ''' Fetches every data job and shows only those whose Enabled parameter converts to True. CBool
    ''' on the stored text accepts "True"/"False" and numeric text such as "1" or "0"; empty or
    ''' other text throws InvalidCastException.
    ''' </summary>
    Private Sub LoadDataJobs()
        Dim jobs As List(Of String)
        Dim row As DataGridViewRow

        dgvDataJobs.Rows.Clear()

        ' Must get them all and only display the enabled ones
        jobs = Config.GetDataJobsList(True)

        For Each job As String In jobs
            If CBool(Config.DataJobsParameter(job, DataJobParams.Enabled)) Then
                dgvDataJobs.Rows.Add()
                ' Load into table
                row = dgvDataJobs.Rows(dgvDataJobs.Rows.Count - 1)
                row.Cells(0).Value = job ' name
                row.Cells(1).Value = Config.DataJobsParameter(job, DataJobParams.Target)
                ' Column 2 holds the suspended flag as a Boolean, which is the cell the suspend
                ' toggle reads and flips.
                row.Cells(2).Value = CBool(Config.DataJobsParameter(job, DataJobParams.Suspended))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Lists only image jobs that Config reports as initialised. Column 1 is filled with a fixed
    ''' placeholder, the lapse time is shown as text, and column 3 holds the suspended value read by
    ''' the suspend toggle.
    ''' </summary>
    Private Sub LoadImageJobs()
        Dim jobs As List(Of String)
        Dim row As DataGridViewRow

        dgvImageJobs.Rows.Clear()
        jobs = Config.GetImageJobsList(True)

        For Each job As String In jobs
            If Config.ImageInitialised(job) Then
                dgvImageJobs.Rows.Add()
                ' Load into table
                row = dgvImageJobs.Rows(dgvImageJobs.Rows.Count - 1)
                row.Cells(0).Value = job ' name
                row.Cells(1).Value = "reserved"
                row.Cells(2).Value = Config.ImageLapseTime(job).ToString
                row.Cells(3).Value = Config.ImageSuspended(job)
            End If
        Next
    End Sub

End Class
