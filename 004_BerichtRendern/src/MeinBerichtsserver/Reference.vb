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
    
    ''' <summary>
    ''' Client for the SOAP report service. It inherits SoapHttpClientProtocol, which handles the
    ''' HTTP transport and the XML serialization, so each public method only packs its arguments,
    ''' calls Invoke and unpacks the reply. The binding attribute ties every method to the
    ''' ReportingServiceSoap binding in the reportingservices namespace. DebuggerStepThrough makes
    ''' the debugger step over these members, and DesignerCategory("code") keeps Visual Studio from
    ''' opening the class in a designer.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ReportingServiceSoap", [Namespace]:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices")>  _
    Public Class ReportingService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The constructor only fixes a default endpoint. Every later call goes to whatever Url
        ''' holds at that moment, so a caller aiming at another server must assign Url after
        ''' construction and before the first CreateReport or Render.
        ''' </summary>
        Public Sub New()
            ' The base constructor runs first because Url is a property of SoapHttpClientProtocol.
            ' Assigning it before the base is initialized would not work.
            MyBase.New
            ' With this default, an instance that is never redirected reaches a report server only
            ' on the local machine, under the ReportServer virtual directory.
            Me.Url = "http://localhost/ReportServer/ReportService.asmx"
        End Sub
        
        ''' <summary>
        ''' The attribute sets the SOAPAction header and chooses wrapped literal style. Each
        ''' argument therefore travels as a child element of a CreateReport element in the service
        ''' namespace. The Definition bytes are written as base64 text, and the returned array is
        ''' read from a Warnings element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices/CreateReport", RequestNamespace:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices", ResponseNamespace:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateReport(ByVal Report As String, ByVal Parent As String, ByVal Overwrite As Boolean, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal Definition() As Byte, ByVal Properties() As [Property]) As <System.Xml.Serialization.XmlArrayAttribute("Warnings")> Warning()
            ' Invoke finds this method by the name string to read its SOAP attributes, so the
            ' string must match the VB method name. The object array must list the arguments in
            ' the same order as the signature, because the base class maps them to parameters by
            ' position.
            Dim results() As Object = Me.Invoke("CreateReport", New Object() {Report, Parent, Overwrite, Definition, Properties})
            ' CreateReport has no ByRef outputs, so the reply array holds just one part at index
            ' 0, the Warnings array, which is cast back to its declared type.
            Return CType(results(0),Warning())
        End Function
        
        ''' <summary>
        ''' Render sends seven input values and receives the rendered report as base64-decoded bytes
        ''' in the requested Format. It also receives five output values through the ByRef
        ''' parameters marked Out. Callers must declare variables for all five, even ones they
        ''' ignore, because the method assigns each of them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices/Render", RequestNamespace:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices", ResponseNamespace:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Render(ByVal Report As String, ByVal Format As String, ByVal HistoryID As String, ByVal DeviceInfo As String, ByVal Parameters() As ParameterValue, ByVal Credentials() As DataSourceCredentials, ByVal ShowHideToggle As String, <System.Runtime.InteropServices.Out()> ByRef Encoding As String, <System.Runtime.InteropServices.Out()> ByRef MimeType As String, <System.Runtime.InteropServices.Out()> ByRef ParametersUsed() As ParameterValue, <System.Runtime.InteropServices.Out()> ByRef Warnings() As Warning, <System.Runtime.InteropServices.Out()> ByRef StreamIds() As String) As <System.Xml.Serialization.XmlElementAttribute("Result", DataType:="base64Binary")> Byte()
            ' Only the seven inputs go into the request. The Out parameters are absent here
            ' because they exist only in the response.
            Dim results() As Object = Me.Invoke("Render", New Object() {Report, Format, HistoryID, DeviceInfo, Parameters, Credentials, ShowHideToggle})
            ' Index 0 of the reply holds the return value. Indices 1 to 5 hold the Out parameters
            ' in the order they are declared. For example, Encoding is the first Out parameter, so
            ' it is read from results(1).
            Encoding = CType(results(1),String)
            ' MimeType is the second Out parameter, so it comes from results(2). Callers can use
            ' it to choose a content type or file extension for the returned bytes.
            MimeType = CType(results(2),String)
            ' ParametersUsed is the third Out parameter and sits at results(3). It is cast to the
            ' ParameterValue array type. Reordering the Out parameters in the signature would
            ' shift these indices and break the casts.
            ParametersUsed = CType(results(3),ParameterValue())
            ' Warnings is the fourth Out parameter and is taken from results(4). Because Option
            ' Strict is Off, this CType is checked only at run time.
            Warnings = CType(results(4),Warning())
            ' StreamIds is the fifth Out parameter and the last part of the reply, so a Render
            ' reply carries six parts in total.
            StreamIds = CType(results(5),String())
            ' The report content itself comes from results(0), the Result element, and is returned
            ' to the caller as a byte array.
            Return CType(results(0),Byte())
        End Function
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices")>  _
    Public Class Warning
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices")>  _
    Public Class ParameterValue
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices")>  _
    Public Class DataSourceCredentials
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices")>  _
    Public Class [Property]
    End Class
End Namespace
