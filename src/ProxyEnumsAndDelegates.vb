Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace Cuahsi_1_0
    
    ''' <summary>
    ''' Defines the value sets that the XML serializer maps to and from text in a WaterML 1.0
    ''' namespace, along with the handler signatures for the proxies' completion events. A member
    ''' with an XmlEnum attribute is written and read as that exact text, including spaces and
    ''' slashes, and any other member is written by its own name, so renaming a member or editing
    ''' that text changes what is accepted on the wire. Same-named enums in different namespaces are
    ''' separate types whose member lists differ, so converting by integer lines members up by
    ''' position, not by meaning. Each delegate takes the sender and an operation-specific
    ''' completed-event argument.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Enum UnitsTypeEnum
        
        '''<remarks/>
        Angle
        
        '''<remarks/>
        Area
        
        '''<remarks/>
        Dimensionless
        
        '''<remarks/>
        Energy
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Energy Flux")>  _
        EnergyFlux
        
        '''<remarks/>
        Flow
        
        '''<remarks/>
        Force
        
        '''<remarks/>
        Frequency
        
        '''<remarks/>
        Length
        
        '''<remarks/>
        Light
        
        '''<remarks/>
        Mass
        
        '''<remarks/>
        Permeability
        
        '''<remarks/>
        Power
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Pressure/Stress")>  _
        PressureStress
        
        '''<remarks/>
        Resolution
        
        '''<remarks/>
        Scale
        
        '''<remarks/>
        Temperature
        
        '''<remarks/>
        Time
        
        '''<remarks/>
        Velocity
        
        '''<remarks/>
        Volume
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Enum dataTypeEnum
        
        '''<remarks/>
        Continuous
        
        '''<remarks/>
        Instantaneous
        
        '''<remarks/>
        Cumulative
        
        '''<remarks/>
        Incremental
        
        '''<remarks/>
        Average
        
        '''<remarks/>
        Maximum
        
        '''<remarks/>
        Minimum
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Constant Over Interval")>  _
        ConstantOverInterval
        
        '''<remarks/>
        Categorical
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Best Easy Systematic Estimator ")>  _
        BestEasySystematicEstimator
        
        '''<remarks/>
        Unknown
        
        '''<remarks/>
        Variance
        
        '''<remarks/>
        Median
        
        '''<remarks/>
        Mode
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Best Easy Systematic Estimator")>  _
        BestEasySystematicEstimator1
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Standard Deviation")>  _
        StandardDeviation
        
        '''<remarks/>
        Skewness
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Equivalent Mean")>  _
        EquivalentMean
        
        '''<remarks/>
        Sporadic
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Unknown")>  _
        Unknown1
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Enum generalCategoryEnum
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Water Quality")>  _
        WaterQuality
        
        '''<remarks/>
        Climate
        
        '''<remarks/>
        Hydrology
        
        '''<remarks/>
        Geology
        
        '''<remarks/>
        Biota
        
        '''<remarks/>
        Unknown
        
        '''<remarks/>
        Instrumentation
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Enum valueTypeEnum
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Field Observation")>  _
        FieldObservation
        
        '''<remarks/>
        Sample
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Model Simulation Result")>  _
        ModelSimulationResult
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Derived Value")>  _
        DerivedValue
        
        '''<remarks/>
        Unknown
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Enum sampleTypeEnum
        
        '''<remarks/>
        FD
        
        '''<remarks/>
        FF
        
        '''<remarks/>
        FL
        
        '''<remarks/>
        LF
        
        '''<remarks/>
        GW
        
        '''<remarks/>
        PB
        
        '''<remarks/>
        PD
        
        '''<remarks/>
        PE
        
        '''<remarks/>
        PI
        
        '''<remarks/>
        PW
        
        '''<remarks/>
        RE
        
        '''<remarks/>
        SE
        
        '''<remarks/>
        SR
        
        '''<remarks/>
        SS
        
        '''<remarks/>
        SW
        
        '''<remarks/>
        TE
        
        '''<remarks/>
        TI
        
        '''<remarks/>
        TW
        
        '''<remarks/>
        VE
        
        '''<remarks/>
        VI
        
        '''<remarks/>
        VW
        
        '''<remarks/>
        Grab
        
        '''<remarks/>
        Unknown
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("No Sample")>  _
        NoSample
    End Enum
End Namespace

Namespace Cuahsi_1_1
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetSitesCompletedEventHandler(ByVal sender As Object, ByVal e As GetSitesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetSitesObjectCompletedEventHandler(ByVal sender As Object, ByVal e As GetSitesObjectCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetSitesByBoxObjectCompletedEventHandler(ByVal sender As Object, ByVal e As GetSitesByBoxObjectCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetSiteInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetSiteInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetSiteInfoObjectCompletedEventHandler(ByVal sender As Object, ByVal e As GetSiteInfoObjectCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetSiteInfoMultpleObjectCompletedEventHandler(ByVal sender As Object, ByVal e As GetSiteInfoMultpleObjectCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetVariableInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetVariableInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetVariableInfoObjectCompletedEventHandler(ByVal sender As Object, ByVal e As GetVariableInfoObjectCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetVariablesCompletedEventHandler(ByVal sender As Object, ByVal e As GetVariablesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetVariablesObjectCompletedEventHandler(ByVal sender As Object, ByVal e As GetVariablesObjectCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetValuesCompletedEventHandler(ByVal sender As Object, ByVal e As GetValuesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetValuesForASiteObjectCompletedEventHandler(ByVal sender As Object, ByVal e As GetValuesForASiteObjectCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetValuesObjectCompletedEventHandler(ByVal sender As Object, ByVal e As GetValuesObjectCompletedEventArgs)
    
End Namespace

Namespace NwisQwResult
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getResultsCompletedEventHandler(ByVal sender As Object, ByVal e As getResultsCompletedEventArgs)
    
End Namespace

Namespace NwisQwStation
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getStationsCompletedEventHandler(ByVal sender As Object, ByVal e As getStationsCompletedEventArgs)
    
End Namespace

Namespace NwisDv
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getIDACompletedEventHandler(ByVal sender As Object, ByVal e As getIDACompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getDVCompletedEventHandler(ByVal sender As Object, ByVal e As getDVCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Enum censorCodeEnum
        
        '''<remarks/>
        lt
        
        '''<remarks/>
        gt
        
        '''<remarks/>
        nc
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Enum qualityControlLevelEnum
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Raw data")>  _
        Rawdata
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Quality controlled data")>  _
        Qualitycontrolleddata
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Derived products")>  _
        Derivedproducts
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Interpreted products")>  _
        Interpretedproducts
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Knowledge products")>  _
        Knowledgeproducts
        
        '''<remarks/>
        Unknown
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Enum dataTypeEnum
        
        '''<remarks/>
        Continuous
        
        '''<remarks/>
        Instantaneous
        
        '''<remarks/>
        Cumulative
        
        '''<remarks/>
        Incremental
        
        '''<remarks/>
        Average
        
        '''<remarks/>
        Maximum
        
        '''<remarks/>
        Minimum
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Constant Over Interval")>  _
        ConstantOverInterval
        
        '''<remarks/>
        Categorical
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Best Easy Systematic Estimator ")>  _
        BestEasySystematicEstimator
        
        '''<remarks/>
        Unknown
        
        '''<remarks/>
        Variance
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Enum generalCategoryEnum
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Water Quality")>  _
        WaterQuality
        
        '''<remarks/>
        Climate
        
        '''<remarks/>
        Hydrology
        
        '''<remarks/>
        Geology
        
        '''<remarks/>
        Biota
        
        '''<remarks/>
        Unknown
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Enum sampleMediumEnum
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Surface Water")>  _
        SurfaceWater
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Ground Water")>  _
        GroundWater
        
        '''<remarks/>
        Sediment
        
        '''<remarks/>
        Soil
        
        '''<remarks/>
        Air
        
        '''<remarks/>
        Tissue
        
        '''<remarks/>
        Precipitation
        
        '''<remarks/>
        Unknown
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Enum unitsTypeEnum
        
        '''<remarks/>
        Angle
        
        '''<remarks/>
        Area
        
        '''<remarks/>
        Dimensionless
        
        '''<remarks/>
        Energy
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Energy Flux")>  _
        EnergyFlux
        
        '''<remarks/>
        Flow
        
        '''<remarks/>
        Force
        
        '''<remarks/>
        Frequency
        
        '''<remarks/>
        Length
        
        '''<remarks/>
        Light
        
        '''<remarks/>
        Mass
        
        '''<remarks/>
        Permeability
        
        '''<remarks/>
        Power
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Pressure/Stress")>  _
        PressureStress
        
        '''<remarks/>
        Resolution
        
        '''<remarks/>
        Scale
        
        '''<remarks/>
        Temperature
        
        '''<remarks/>
        Time
        
        '''<remarks/>
        Velocity
        
        '''<remarks/>
        Volume
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.cuahsi.org/waterML/1.0/")>  _
    Public Enum valueTypeEnum
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Field Observation")>  _
        FieldObservation
        
        '''<remarks/>
        Sample
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Model Simulation Result")>  _
        ModelSimulationResult
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Derived Value")>  _
        DerivedValue
        
        '''<remarks/>
        Unknown
    End Enum
End Namespace

Namespace StoretProject
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getProjectCountByParametersCompletedEventHandler(ByVal sender As Object, ByVal e As getProjectCountByParametersCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getProjectInfoByParametersCompletedEventHandler(ByVal sender As Object, ByVal e As getProjectInfoByParametersCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getProjectCountByLatLongCompletedEventHandler(ByVal sender As Object, ByVal e As getProjectCountByLatLongCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getProjectInfoByLatLongCompletedEventHandler(ByVal sender As Object, ByVal e As getProjectInfoByLatLongCompletedEventArgs)
    
End Namespace

Namespace StoretStation
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getWebServiceCatalogCompletedEventHandler(ByVal sender As Object, ByVal e As getWebServiceCatalogCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getStationCharacteristicsForMapCompletedEventHandler(ByVal sender As Object, ByVal e As getStationCharacteristicsForMapCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getStationInfoCompletedEventHandler(ByVal sender As Object, ByVal e As getStationInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getStationCountCompletedEventHandler(ByVal sender As Object, ByVal e As getStationCountCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getStationsForMapCompletedEventHandler(ByVal sender As Object, ByVal e As getStationsForMapCompletedEventArgs)
    
End Namespace

Namespace StoretResult
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getResultsCompletedEventHandler(ByVal sender As Object, ByVal e As getResultsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getResultCountCompletedEventHandler(ByVal sender As Object, ByVal e As getResultCountCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getActivityCountCompletedEventHandler(ByVal sender As Object, ByVal e As getActivityCountCompletedEventArgs)
    
End Namespace

Namespace StoretStationCatalog
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getStationCharacteristicSummaryCompletedEventHandler(ByVal sender As Object, ByVal e As getStationCharacteristicSummaryCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getStationCharTypeSummaryUsingStringInputCompletedEventHandler(ByVal sender As Object, ByVal e As getStationCharTypeSummaryUsingStringInputCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getStationCharTypeSummaryUsingXMLInputCompletedEventHandler(ByVal sender As Object, ByVal e As getStationCharTypeSummaryUsingXMLInputCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getWatershedOrgStationCharTypeSummaryCompletedEventHandler(ByVal sender As Object, ByVal e As getWatershedOrgStationCharTypeSummaryCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getWatershedStationCharTypeSummaryCompletedEventHandler(ByVal sender As Object, ByVal e As getWatershedStationCharTypeSummaryCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getWebServiceCatalogCompletedEventHandler(ByVal sender As Object, ByVal e As getWebServiceCatalogCompletedEventArgs)
    
End Namespace

Namespace HISCentral
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetServicesInBoxCompletedEventHandler(ByVal sender As Object, ByVal e As GetServicesInBoxCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetSitesInBoxCompletedEventHandler(ByVal sender As Object, ByVal e As GetSitesInBoxCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetSitesInBox2CompletedEventHandler(ByVal sender As Object, ByVal e As GetSitesInBox2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetServicesInBox2CompletedEventHandler(ByVal sender As Object, ByVal e As GetServicesInBox2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getSeriesCatalogInBoxPagedCompletedEventHandler(ByVal sender As Object, ByVal e As getSeriesCatalogInBoxPagedCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetWaterOneFlowServiceInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetWaterOneFlowServiceInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getOntologyTreeCompletedEventHandler(ByVal sender As Object, ByVal e As getOntologyTreeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getSearchablePathsCompletedEventHandler(ByVal sender As Object, ByVal e As getSearchablePathsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetWordListCompletedEventHandler(ByVal sender As Object, ByVal e As GetWordListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetMappedVariablesCompletedEventHandler(ByVal sender As Object, ByVal e As GetMappedVariablesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetMappedVariables2CompletedEventHandler(ByVal sender As Object, ByVal e As GetMappedVariables2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetSearchableConceptsCompletedEventHandler(ByVal sender As Object, ByVal e As GetSearchableConceptsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetSeriesCatalogForBoxCompletedEventHandler(ByVal sender As Object, ByVal e As GetSeriesCatalogForBoxCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetSeriesCatalogForBox2CompletedEventHandler(ByVal sender As Object, ByVal e As GetSeriesCatalogForBox2CompletedEventArgs)
    
End Namespace
