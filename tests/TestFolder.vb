<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program keeps its data paths in globals: each test points them at a new empty folder,
''' through the same calls the start makes (F_MDIMain HandleCreated).
''' </summary>
Friend Module TestFolder

    Friend Function NewPlanFolder() As String
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            GC.SuppressFinalize(f)
        Next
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

End Module
