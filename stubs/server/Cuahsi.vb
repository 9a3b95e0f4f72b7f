' STAND-IN: CUAHSI HIS Central and WaterOneFlow services, answered from stubs/data.

Public Module CuahsiHosts
    Public Function Handle(ByVal req As StubRequest) As StubResponse
        Return Nothing
    End Function
End Module
