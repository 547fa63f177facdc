<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program keeps its data paths in globals: each test points them at a new empty folder,
''' through the same calls the start makes (F_MDIMain HandleCreated).
''' </summary>
Friend Module TestFolder

    <ThreadStatic> Private mbWatching As Boolean

    Friend Function NewPlanFolder() As String
        If Not mbWatching Then
            AddHandler Application.Idle, AddressOf KeepFormsFromFinalizers
            mbWatching = True
        End If
        KeepFormsFromFinalizers(Nothing, EventArgs.Empty)
        Dim folder As String = Path.Combine(Path.GetTempPath(), "ycp_" & Guid.NewGuid().ToString("N")) & "\"
        Directory.CreateDirectory(folder)
        OpenPlanFolder(folder)
        Return folder
    End Function

    Friend Sub OpenPlanFolder(ByVal folder As String)
        gtApp_Common_Path = folder
        Dim paths As New C_BuildPaths
        paths.BuildPrimaryPaths()
        GlobalINIValues.ReadDSKey()
        paths.BuildDataPaths()
        LocalINIValues.ReadINI()
    End Sub

    ''' <summary>
    ''' Mono's finalizer of a form that had an owner fails when the test domain unloads, and the run
    ''' then ends without its summary: the forms a job shows are left to the test process.
    ''' </summary>
    Private Sub KeepFormsFromFinalizers(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            GC.SuppressFinalize(f)
        Next
    End Sub

End Module
