' STAND-IN: USGS NWIS water-quality web services (URL and SOAP), answered from stubs/data.

Public Module NwisQwHosts
    Public Function Handle(ByVal req As StubRequest) As StubResponse
        Return Nothing
    End Function
End Module
