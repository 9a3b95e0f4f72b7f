' STAND-IN: EPA STORET SOAP services, answered from stubs/data.

Public Module StoretHosts
    Public Function Handle(ByVal req As StubRequest) As StubResponse
        Return Nothing
    End Function
End Module
