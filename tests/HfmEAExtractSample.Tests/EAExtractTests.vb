Imports System.IO
Imports HfmEAExtractSample
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test runs in a new random folder under the temp path and makes it the current folder. That
''' folder is process-wide state, so the assembly turns off parallel test runs.
''' </summary>
Public Class EAExtractTests
    Implements IDisposable

    Private ReadOnly sFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' Captured when the object is built so that Dispose can put the process back into the folder
    ''' it started in. The temp folder itself stays on disk.
    ''' </summary>
    Private ReadOnly sStartFolder As String = Environment.CurrentDirectory

    Public Sub New()
        Directory.CreateDirectory(sFolder)
        ' The extract's file is written to the current folder.
        Environment.CurrentDirectory = sFolder
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = sStartFolder
    End Sub

    ''' <summary>
    ''' A log of its own for each run: a run's logger keeps its file open until it is collected.
    ''' </summary>
    Private sLogFile As String

    ''' <summary>
    ''' Builds the parameters file by joining strings. The password, DSN and prefix go in unescaped,
    ''' so they must not contain XML markup characters. The POV asks for Actual in dimension 0,
    ''' January and February in dimension 2, West with parent Group in dimension 4, and Sales in
    ''' dimension 6.
    ''' </summary>
    Private Function WriteParams(ByVal sPassword As String, ByVal sDSN As String, ByVal sPrefix As String) As String
        Dim sFile As String = Path.Combine(sFolder, "params.xml")
        ' Each call gets a fresh log name and stores it in sLogFile. Two runs in one test
        ' therefore never share a log, and RunExtract reads the log of the latest run.
        sLogFile = Path.Combine(sFolder, Path.GetRandomFileName() & ".log")
        File.WriteAllText(sFile,
            "<Params>" &
            "<Logon><Server>Cluster1</Server><Application>Comma</Application><Domain>corp</Domain>" &
            "<User>admin</User><Password>" & sPassword & "</Password></Logon>" &
            "<Extract><DSN>" & sDSN & "</DSN><Prefix>" & sPrefix & "</Prefix></Extract>" &
            "<POV>" &
            "<Member><Dimension>0</Dimension><Label>Actual</Label></Member>" &
            "<Member><Dimension>2</Dimension><Label>January</Label></Member>" &
            "<Member><Dimension>2</Dimension><Label>February</Label></Member>" &
            "<Member><Dimension>4</Dimension><Label>West</Label><Parent>Group</Parent></Member>" &
            "<Member><Dimension>6</Dimension><Label>Sales</Label></Member>" &
            "</POV>" &
            "<Log><LogPath>" & sLogFile & "</LogPath></Log>" &
            "</Params>")
        Return sFile
    End Function

    Private Function RunExtract(ByVal sPassword As String, ByVal sDSN As String, ByVal sPrefix As String) As String()
        ' WriteParams is evaluated before Main runs, so sLogFile already points at this run's log
        ' by the time the log is read.
        EAExtract.Main({WriteParams(sPassword, sDSN, sPrefix)})
        Return File.ReadAllLines(sLogFile)
    End Function

    <Fact>
    Public Sub ExtractRunsFromTheParametersFileToTheEnd()
        Dim sLog() As String = RunExtract("password", "Star", "T1")

        Assert.Contains("Adding dimension member West to dimension 4", sLog)
        ' The parent given for entity West is logged against dimension 12, the same slot that
        ' GetPOVList(12) returns below.
        Assert.Contains("Adding dimension member Group to dimension 12", sLog)
        Assert.Contains("Connected.", sLog)
        Assert.Contains("Asynchronous processing started.", sLog)
        Assert.Equal("Process status loop completed.", sLog.Last())
        ' The output is written to the current folder as DSN_Prefix.txt, here Star_T1.txt. It
        ' holds one row per requested period, January then February.
        Assert.Equal({"Actual|2024|January|YTD|West|Group|<Entity Currency>|Sales|[ICP None]|[None]|[None]|[None]|[None]|9300",
                      "Actual|2024|February|YTD|West|Group|<Entity Currency>|Sales|[ICP None]|[None]|[None]|[None]|[None]|18700"},
                     File.ReadAllLines(Path.Combine(sFolder, "Star_T1.txt")))
    End Sub

    <Fact>
    Public Sub AnEmptyDSNOrPrefixIsLoggedAndStopsTheExtract()
        Dim sLog() As String = RunExtract("password", "", "T1")
        Assert.Equal("Invalid DSN selected.", sLog.Last())

        ' This run writes its own log, so the assertions below see nothing from the empty-DSN run.
        sLog = RunExtract("password", "Star", "")
        Assert.Equal("Invalid table prefix selected.", sLog.Last())
        Assert.DoesNotContain("Asynchronous processing started.", sLog)
    End Sub

    <Fact>
    Public Sub AFailedLogonIsLogged()
        Dim sLog() As String = RunExtract("wrong", "Star", "T1")

        Assert.Contains("Error: Invalid user name or password.", sLog)
        Assert.DoesNotContain("Connected.", sLog)
        ' A failed logon stops before the star schema call is made.
        Assert.DoesNotContain("Starting call to CreateStarSchema...", sLog)
    End Sub

    <Fact>
    Public Sub LoaderReadsEverySection()
        Dim oParams As New clsParams

        Assert.True(oParams.LoadParams(WriteParams("password", "Star", "T1")))
        Assert.Equal({"Cluster1", "Comma", "corp", "admin", "password", "Star", "T1", sLogFile},
                     {oParams.sServer, oParams.sApplication, oParams.sDomain, oParams.sUser, oParams.sPass, oParams.sDSN, oParams.sExtractPrefix, oParams.sLogPath})
        Assert.Equal({"January", "February"}, oParams.GetPOVList(2))
        Assert.Equal({"West"}, oParams.GetPOVList(4))
        Assert.Equal({"Group"}, oParams.GetPOVList(12))
        ' A dimension with no POV members gives Nothing, not an empty array.
        Assert.Null(oParams.GetPOVList(1))

        ' A file that does not exist makes LoadParams return False rather than throw.
        Assert.False(New clsParams().LoadParams(Path.Combine(sFolder, "missing.xml")))
    End Sub

    <Fact>
    Public Sub EntityParentsArePairedInSlot12()
        Dim oParams As New clsParams

        oParams.SetPOVMemberArrays(4, 0, "East", "Group")
        ' Only the entity dimension (4) keeps a parent: the "Ignored" parent given for dimension 0
        ' never reaches slot 12.
        oParams.SetPOVMemberArrays(0, 0, "Actual", "Ignored")
        oParams.SetPOVMemberArrays(4, 1, "West", "Region")

        Assert.Equal({"East", "West"}, oParams.GetPOVList(4))
        ' Parents line up with their entities by index: East pairs with Group and West with
        ' Region.
        Assert.Equal({"Group", "Region"}, oParams.GetPOVList(12))
        Assert.Equal({"Actual"}, oParams.GetPOVList(0))
    End Sub

End Class
