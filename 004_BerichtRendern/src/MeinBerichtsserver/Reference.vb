Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace MeinBerichtsserver
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices")>  _
    Public Enum JobTypeEnum
        
        '''<remarks/>
        User
        
        '''<remarks/>
        System
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices")>  _
    Public Enum JobStatusEnum
        
        '''<remarks/>
        [New]
        
        '''<remarks/>
        Running
        
        '''<remarks/>
        CancelRequested
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices")>  _
    Public Enum JobActionEnum
        
        '''<remarks/>
        Render
        
        '''<remarks/>
        SnapshotCreation
        
        '''<remarks/>
        ReportHistoryCreation
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices")>  _
    Public Enum ExtensionTypeEnum
        
        '''<remarks/>
        Delivery
        
        '''<remarks/>
        Render
        
        '''<remarks/>
        Data
        
        '''<remarks/>
        All
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices")>  _
    Public Enum ItemTypeEnum
        
        '''<remarks/>
        Unknown
        
        '''<remarks/>
        Folder
        
        '''<remarks/>
        Report
        
        '''<remarks/>
        Resource
        
        '''<remarks/>
        LinkedReport
        
        '''<remarks/>
        DataSource
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices")>  _
    Public Enum CredentialRetrievalEnum
        
        '''<remarks/>
        Prompt
        
        '''<remarks/>
        Store
        
        '''<remarks/>
        Integrated
        
        '''<remarks/>
        None
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices")>  _
    Public Enum ExecutionSettingEnum
        
        '''<remarks/>
        Live
        
        '''<remarks/>
        Snapshot
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices")>  _
    Public Enum SensitivityEnum
        
        '''<remarks/>
        [True]
        
        '''<remarks/>
        [False]
        
        '''<remarks/>
        Auto
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices")>  _
    Public Enum ItemNamespaceEnum
        
        '''<remarks/>
        PathBased
        
        '''<remarks/>
        GUIDBased
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices")>  _
    Public Enum ScheduleStateEnum
        
        '''<remarks/>
        Ready
        
        '''<remarks/>
        Running
        
        '''<remarks/>
        Paused
        
        '''<remarks/>
        Expired
        
        '''<remarks/>
        Failing
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices")>  _
    Public Enum ParameterStateEnum
        
        '''<remarks/>
        HasValidValue
        
        '''<remarks/>
        MissingValidValue
        
        '''<remarks/>
        HasOutstandingDependencies
        
        '''<remarks/>
        DynamicValuesUnavailable
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices")>  _
    Public Enum ParameterTypeEnum
        
        '''<remarks/>
        [Boolean]
        
        '''<remarks/>
        DateTime
        
        '''<remarks/>
        [Integer]
        
        '''<remarks/>
        Float
        
        '''<remarks/>
        [String]
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices")>  _
    Public Enum WeekNumberEnum
        
        '''<remarks/>
        FirstWeek
        
        '''<remarks/>
        SecondWeek
        
        '''<remarks/>
        ThirdWeek
        
        '''<remarks/>
        FourthWeek
        
        '''<remarks/>
        LastWeek
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices")>  _
    Public Enum ConditionEnum
        
        '''<remarks/>
        Contains
        
        '''<remarks/>
        Equals
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices")>  _
    Public Enum BooleanOperatorEnum
        
        '''<remarks/>
        [And]
        
        '''<remarks/>
        [Or]
    End Enum
End Namespace
