' STAND-IN: NOAA NCDC REST services, answered from stubs/data.

Public Module NcdcHosts
    Public Function Handle(ByVal req As StubRequest) As StubResponse
        Return Nothing
    End Function
End Module
