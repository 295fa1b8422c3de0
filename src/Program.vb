Module Program
    ''' <summary>
    ''' Write the embedded resource whose name contains args(0) to the file args(1).
    ''' </summary>
    ''' <param name="args">Name of the resource, then name of the file to save</param>
    Sub Main(ByVal args As String())
        SaveToDisk(args(0), args(1))
    End Sub
End Module
