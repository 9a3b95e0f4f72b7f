' STAND-IN: USGS NWIS daily values, instantaneous values, site file and parameter codes, answered from stubs/data.

Public Module NwisHosts
    Public Function Handle(ByVal req As StubRequest) As StubResponse
        Return Nothing
    End Function
End Module
