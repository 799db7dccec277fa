<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Folder trees for the tests, and waiting for what the file system watchers report.
''' </summary>
Module TestTree
    ''' <summary>
    ''' Makes a new folder under the temp folder holding the given paths: a folder where the path
    ''' ends with "/", else an empty file.
    ''' </summary>
    Function Make(ByVal ParamArray paths() As String) As String
        Dim root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(root)
        For Each p As String In paths
            Dim full As String = Path.Combine(root, p)
            Directory.CreateDirectory(Path.GetDirectoryName(full))
            If Not p.EndsWith("/") Then File.WriteAllText(full, "")
        Next
        Return root
    End Function

    ''' <summary>
    ''' Waits up to five seconds for condition to hold, and tells whether it did.
    ''' </summary>
    Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do Until condition()
            If watch.ElapsedMilliseconds > 5000 Then Return False
            Threading.Thread.Sleep(50)
        Loop
        Return True
    End Function
End Module
