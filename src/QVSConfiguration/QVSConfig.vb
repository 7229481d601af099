Imports QVSConfiguration.EnumSets

''' <summary>
''' The data and image jobs of one configuration file, and the operator's colours. Each parameter
''' is an attribute of its job's element; every change is written to the file at once.
''' </summary>
Public Class QVSConfig
    Private ReadOnly fileName As String
    Private ReadOnly document As XDocument

    Friend Sub New(ByVal fileName As String)
        Me.fileName = fileName
        document = XDocument.Load(fileName)
    End Sub

    ''' <summary>
    ''' The colour stored under the given name, or Nothing where none is stored.
    ''' </summary>
    Friend Function Colour(ByVal name As String) As String
        Return document.Root.Attribute(name)?.Value
    End Function

    ''' <summary>
    ''' All data jobs, or only the enabled ones; includeSuspended False also leaves out the
    ''' suspended ones, so (False, False) gives the jobs able to run.
    ''' </summary>
    Public Function GetDataJobsList(ByVal allJobs As Boolean, Optional ByVal includeSuspended As Boolean = True) As List(Of String)
        Return (From job In document.Root.Element("DataJobs").Elements("DataJob")
                Where (allJobs OrElse Flag(job, "Enabled")) AndAlso (includeSuspended OrElse Not Flag(job, "Suspended"))
                Select job.Attribute("Name").Value).ToList()
    End Function

    ''' <summary>
    ''' All image jobs, or only the initialised ones.
    ''' </summary>
    Public Function GetImageJobsList(ByVal allJobs As Boolean) As List(Of String)
        Return (From job In document.Root.Element("ImageJobs").Elements("ImageJob")
                Where allJobs OrElse Flag(job, "Initialised")
                Select job.Attribute("Name").Value).ToList()
    End Function

    ''' <summary>
    ''' The stored value: "1" or "0" for the flags, the incoming file name for Target.
    ''' </summary>
    Public Function DataJobsParameter(ByVal job As String, ByVal param As DataJobParams) As String
        Return Find("DataJobs", job)?.Attribute(param.ToString)?.Value
    End Function

    Public Function SetDataJobParameter(ByVal job As String, ByVal param As DataJobParams, ByVal value As String) As Boolean
        Return SetParameter(Find("DataJobs", job), param.ToString, value)
    End Function

    Public Function SetImageJobParameter(ByVal job As String, ByVal param As ImageJobParams, ByVal value As String) As Boolean
        Return SetParameter(Find("ImageJobs", job), param.ToString, value)
    End Function

    Public Function ImageInitialised(ByVal job As String) As Boolean
        Return Flag(Find("ImageJobs", job), "Initialised")
    End Function

    ''' <summary>
    ''' Minutes between two runs of the image job.
    ''' </summary>
    Public Function ImageLapseTime(ByVal job As String) As Integer
        Return CInt(Find("ImageJobs", job).Attribute("LapseTime").Value)
    End Function

    Public Function ImageSuspended(ByVal job As String) As Boolean
        Return Flag(Find("ImageJobs", job), "Suspended")
    End Function

    Private Function Find(ByVal list As String, ByVal job As String) As XElement
        Return document.Root.Element(list).Elements().FirstOrDefault(Function(element) element.Attribute("Name").Value = job)
    End Function

    Private Shared Function Flag(ByVal job As XElement, ByVal name As String) As Boolean
        Return CBool(job.Attribute(name).Value)
    End Function

    ''' <summary>
    ''' False when the job is not in the configuration or the file cannot be written; the file is
    ''' then left as it was.
    ''' </summary>
    Private Function SetParameter(ByVal job As XElement, ByVal name As String, ByVal value As String) As Boolean
        If job Is Nothing Then Return False
        job.SetAttributeValue(name, value)
        Try
            document.Save(fileName)
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            Return False
        End Try
        Return True
    End Function
End Class
