Imports System.ComponentModel
Imports QVSConfiguration
Imports QVSConfiguration.EnumSets
Imports QVSServicesInstaller
Imports QVSServicesInstaller.ServiceInstaller

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts the form as the program does, on the shipped configuration and an empty
''' stand-in service table at a temporary path, and leaves the configuration as it was.
''' </summary>
Public Class FServiceInstallerTests
    Implements IDisposable

    ''' <summary>
    ''' The same path Config reads, so the form, the assertions and the restore in Dispose all work
    ''' on one file.
    ''' </summary>
    Private ReadOnly configFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "QVSConfig.xml")
    ''' <summary>
    ''' Field initialisers run before the constructor body, and xUnit builds a new instance for each
    ''' test, so these are the bytes the test starts from and the bytes Dispose writes back.
    ''' </summary>
    Private ReadOnly shippedConfig As Byte() = File.ReadAllBytes(configFile)
    ''' <summary>
    ''' GetTempFileName creates the file with no content, the same content the install tests expect
    ''' again after an uninstall.
    ''' </summary>
    Private ReadOnly serviceTable As String = Path.GetTempFileName()
    Private ReadOnly form As FServiceInstaller

    Public Sub New()
        ' Set before the form is created, so the variable is in place before any of the form's
        ' code runs.
        Environment.SetEnvironmentVariable("SCM_SERVICES_FILE", serviceTable)
        form = New FServiceInstaller()
        form.Show()
        ' Show raises Load; DoEvents lets the queued window messages run before a test reads the
        ' controls.
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        File.WriteAllBytes(configFile, shippedConfig)
        File.Delete(serviceTable)
    End Sub

    Private Function Find(Of T As Control)(ByVal name As String) As T
        ' Controls.Find searches nested containers when its second argument is True; taking
        ' element 0 throws if no control has the name.
        Return DirectCast(form.Controls.Find(name, True)(0), T)
    End Function

    Private Sub Click(ByVal name As String)
        Dim tools As ToolStrip = Find(Of ToolStrip)("ToolStrip1")
        ' Tool strip buttons are ToolStripItems, not Controls, so Controls.Find cannot reach them;
        ' names the strip does not hold are looked up as form buttons.
        If tools.Items.ContainsKey(name) Then tools.Items(name).PerformClick() Else Find(Of Button)(name).PerformClick()
    End Sub

    Private Sub SelectTab(ByVal index As Integer)
        Find(Of TabControl)("TabControl1").SelectedIndex = index
        Application.DoEvents()
    End Sub

    Private Function Column(ByVal grid As String, ByVal index As Integer) As Object()
        ' Yields one cell value per grid row in display order, which lets a whole column be
        ' compared with an array.
        Return (From row As DataGridViewRow In Find(Of DataGridView)(grid).Rows Select row.Cells(index).Value).ToArray()
    End Function

    <Fact>
    Public Sub Start_ShowsBothServicesWithTheirJobs_AndExitCloses()
        Assert.Equal(2, Find(Of TabControl)("TabControl1").TabCount)
        Assert.Equal(New Object() {"US07M1", "EMSC", "NEWZ", "AUST"}, Column("dgvDataJobs", 0))
        Assert.Equal(New Object() {"WorldMap"}, Column("dgvImageJobs", 0))
        Assert.Equal("Not installed", Find(Of Label)("lblDataServiceState").Text)
        Assert.Equal("Not installed", Find(Of Label)("lblImageServiceState").Text)

        Click("tsbtnExit")
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub Load_TakesTheConfiguredColours_AndKeepsTheFormsWhereNoneIsSet()
        Assert.Equal(Color.Honeydew.ToArgb(), form.BackColor.ToArgb())
        Assert.Equal(Color.DarkSlateGray.ToArgb(), form.ForeColor.ToArgb())

        ' Removing the ForeColour attribute makes Colour return Nothing, and VB's string <> treats
        ' Nothing as equal to an empty string, so fore keeps Red while back still takes Honeydew.
        File.WriteAllText(configFile, File.ReadAllText(configFile).Replace("ForeColour=""DarkSlateGray""", ""))
        Dim back As Color = Color.Black, fore As Color = Color.Red
        CreateColourValue(back, fore)
        Assert.Equal(Color.Honeydew.ToArgb(), back.ToArgb())
        Assert.Equal(Color.Red, fore)
    End Sub

    <Fact>
    Public Sub SuspendButton_FlipsTheSelectedDataJob()
        Dim grid As DataGridView = Find(Of DataGridView)("dgvDataJobs")
        ' Row 1 is EMSC, which the shipped file has suspended, so the first click clears the flag
        ' to 0 and the second sets it back to 1.
        grid.CurrentCell = grid.Rows(1).Cells(0)

        Click("tsbtnSuspendJob")
        Assert.Equal(False, grid.Rows(1).Cells(2).Value)
        Assert.Equal("0", Config().DataJobsParameter("EMSC", DataJobParams.Suspended))

        Click("tsbtnSuspendJob")
        Assert.Equal(True, grid.Rows(1).Cells(2).Value)
        Assert.Equal("1", Config().DataJobsParameter("EMSC", DataJobParams.Suspended))
    End Sub

    <Fact>
    Public Sub SuspendButton_FlipsTheSelectedImageJob()
        SelectTab(1)
        Dim grid As DataGridView = Find(Of DataGridView)("dgvImageJobs")
        grid.CurrentCell = grid.Rows(0).Cells(0)

        ' WorldMap starts unsuspended, so here the first click sets the flag and the second clears
        ' it; the image grid holds the flag in column 3, the data grid in column 2.
        Click("tsbtnSuspendJob")
        Assert.Equal(True, grid.Rows(0).Cells(3).Value)
        Assert.True(Config().ImageSuspended("WorldMap"))

        Click("tsbtnSuspendJob")
        Assert.Equal(False, grid.Rows(0).Cells(3).Value)
        Assert.False(Config().ImageSuspended("WorldMap"))
    End Sub

    ''' <summary>
    ''' The rule under the data install's question: on the shipped file no job can run, and the
    ''' four basic jobs can once they are switched on. The disabled job never can.
    ''' </summary>
    <Fact>
    Public Sub RunnableDataJobs_AreTheEnabledUnsuspendedOnes()
        Dim basicJobs As String() = {"US07M1", "EMSC", "NEWZ", "AUST"}
        Assert.Empty(Config().GetDataJobsList(False, False))

        For Each job As String In basicJobs
            Assert.True(Config().SetDataJobParameter(job, DataJobParams.Suspended, "0"))
        Next
        ' The list keeps document order, so it equals the array only because the four jobs appear
        ' in this order in the file.
        Assert.Equal(basicJobs, Config().GetDataJobsList(False, False))
        ' True takes in the disabled job and, through the optional argument's default, the
        ' suspended ones, giving all five.
        Assert.Equal(5, Config().GetDataJobsList(True).Count)
    End Sub

    <Fact>
    Public Sub SetOnAJobNotInTheConfiguration_FailsAndChangesNothing()
        Assert.False(Config().SetDataJobParameter("NOSUCH", DataJobParams.Suspended, "0"))
        Assert.False(Config().SetImageJobParameter("NOSUCH", ImageJobParams.Suspended, "1"))
        ' Find returns Nothing for the unknown name, so SetParameter returns before Save and the
        ' file's bytes stay identical.
        Assert.Equal(shippedConfig, File.ReadAllBytes(configFile))
    End Sub

    <Theory>
    <InlineData(0, "cmdInstallDataSvc", "lblDataServiceState", "QVSDataService", "Install the QVS Data Service")>
    <InlineData(1, "cmdInstallImageSvc", "lblImageServiceState", "QVSImageService", "Install the QVS Image Service")>
    Public Sub InstallButton_InstallsAndStartsTheService_ThenUninstallsIt(ByVal tab As Integer, ByVal button As String, ByVal label As String, ByVal service As String, ByVal caption As String)
        Config().SetDataJobParameter("EMSC", DataJobParams.Suspended, "0") ' a job can run, so no question is asked
        ' The install button is expected to register the service executable from the folder of the
        ' form's own assembly.
        Dim programFolder As String = Path.GetDirectoryName(GetType(FServiceInstaller).Assembly.Location)
        SelectTab(tab)

        Click(button)
        ' After install the table holds one line: name, display name, full path and 4, separated
        ' by tabs and ended by a line feed.
        Assert.Equal(String.Join(vbTab, service, service, programFolder & "\" & service & ".exe", "4") & vbLf, File.ReadAllText(serviceTable))
        Assert.Equal("Running", Find(Of Label)(label).Text)
        ' The button caption switches between Install and Uninstall with the state, and the same
        ' button reverses the action.
        Assert.Equal(caption.Replace("Install", "Uninstall"), Find(Of Button)(button).Text)

        Click(button)
        Assert.Equal("", File.ReadAllText(serviceTable))
        Assert.Equal("Not installed", Find(Of Label)(label).Text)
        Assert.Equal(caption, Find(Of Button)(button).Text)
    End Sub

    <Theory>
    <InlineData(0, "QVSDataService", "cmdStopDataService", "cmdStartDataService", "lblDataServiceState")>
    <InlineData(1, "QVSImageService", "cmdStopImageSvc", "cmdStartImageSrv", "lblImageServiceState")>
    Public Sub StopAndStartButtons_StopAndStartTheService(ByVal tab As Integer, ByVal service As String, ByVal stopButton As String, ByVal startButton As String, ByVal label As String)
        ' Installs through the module directly, without the form; the path is only a name, since
        ' the test reads just the state.
        InstallAndStart(service, service, "service.exe")
        SelectTab(tab)

        Click(stopButton)
        Assert.Equal("Stopped", Find(Of Label)(label).Text)
        Click(startButton)
        Assert.Equal("Running", Find(Of Label)(label).Text)
    End Sub

    <Theory>
    <InlineData(0, "QVSDataService", "lblDataServiceState")>
    <InlineData(1, "QVSImageService", "lblImageServiceState")>
    Public Sub RefreshButton_ShowsAChangeMadeOutsideTheForm(ByVal tab As Integer, ByVal service As String, ByVal label As String)
        SelectTab(tab)
        InstallAndStart(service, service, "service.exe")
        ' The label still shows the state read at loading; the change made behind the form appears
        ' only after Refresh.
        Assert.Equal("Not installed", Find(Of Label)(label).Text)

        Click("tsbtnRefresh")
        Assert.Equal("Running", Find(Of Label)(label).Text)
    End Sub

    <Fact>
    Public Sub ServiceCalls_RaiseTheManagersRefusal()
        ' Starting or stopping a service that does not exist raises 1060 from OpenServiceW inside
        ' OnService.
        Assert.Equal(1060, Assert.Throws(Of Win32Exception)(Sub() StartService("QVSDataService")).NativeErrorCode)
        Assert.Equal(1060, Assert.Throws(Of Win32Exception)(Sub() StopService("QVSDataService")).NativeErrorCode)
        Click("cmdStartDataService")
        ' The form's start button, meeting the same refusal, returns without raising and leaves
        ' the label unchanged.
        Assert.Equal("Not installed", Find(Of Label)("lblDataServiceState").Text)

        InstallAndStart("QVSDataService", "QVSDataService", "service.exe")
        ' Installing a name that already exists fails in CreateServiceW with 1073, before any
        ' start is tried.
        Assert.Equal(1073, Assert.Throws(Of Win32Exception)(Sub() InstallAndStart("QVSDataService", "QVSDataService", "service.exe")).NativeErrorCode)
        StopService("QVSDataService")
        ' A second stop on the now stopped service is refused by ControlService with 1062, which
        ' Check turns into the exception.
        Assert.Equal(1062, Assert.Throws(Of Win32Exception)(Sub() StopService("QVSDataService")).NativeErrorCode)
    End Sub
End Class
