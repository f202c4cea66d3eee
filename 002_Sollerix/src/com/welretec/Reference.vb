' Two SOAP 1.1 client proxies built on SoapHttpClientProtocol. SolutionDOC_Hub checks customer
' credentials, lists sent invoices and uploads new ones. FatturaPassivaPA reads the customer's
' authorizations and received invoices. Each operation method packs its arguments into an Object
' array in declared order, passes it to Invoke under its own method name, and casts element 0 of
' the reply to the declared type. Both proxies override GetWebRequest so that every request
' address passes through the shared IndirizzoServizioFE, which reads FE_HUB_URL at each call. The
' data classes are written and read by XmlSerializer through their public properties, and the
' AsyncCompletedEventArgs subclasses turn a results array into a typed Result after error and
' cancel checks.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.welretec
    
    '''<summary>
    ''' Client of the hub service (solutiondoc_hub.asmx), SOAP 1.1 document/literal. When the
    ''' environment variable FE_HUB_URL holds a base address (for example http://127.0.0.1:8731),
    ''' every call goes to that address with the path of Url; otherwise Url is used as written.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SolutionDOC_HubSoap", [Namespace]:="http://tempuri.org/")>  _
    Partial Public Class SolutionDOC_Hub
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor sets up the SOAP protocol defaults; the Url assigned next is
            ' only a starting value that callers may overwrite after construction, and any later
            ' assignment takes effect on the next call.
            MyBase.New
            ' With FE_HUB_URL set, only the path of this address reaches the wire, so
            ' "/solutiondoc_hub.asmx" must also exist on the replacement host; scheme, host and
            ' port come from the variable instead.
            Me.Url = "https://testfe.welretec.com/solutiondoc_hub.asmx"
        End Sub
        
        '''<remarks/>
        Protected Overrides Function GetWebRequest(ByVal uri As System.Uri) As System.Net.WebRequest
            ' Invoke obtains each request through this method, so rewriting the Uri here redirects
            ' every operation at once while the Url property keeps its value. Reading Url
            ' afterwards still shows the configured address, not the one actually contacted.
            ' Because the base class still creates the request, its timeout, credentials and proxy
            ' settings apply to the redirected address too.
            Return MyBase.GetWebRequest(IndirizzoServizioFE(uri))
        End Function
        
        '''<summary>Returns "0" when the customer code and password are accepted, else the reason.</summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CheckClienteFatturaPA", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckClienteFatturaPA(ByVal customerCode As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal password() As Byte) As String
            ' The name passed to Invoke must equal this method's own name, because the protocol
            ' looks up the SOAP action and parameter layout of the method carrying that name. The
            ' array must follow the declared parameter order. The password bytes travel as base64
            ' text inside the wrapped request element.
            Dim results() As Object = Me.Invoke("CheckClienteFatturaPA", New Object() {customerCode, password})
            ' Element 0 of the reply array is the return value. CType on Nothing yields Nothing,
            ' so a reply without a result element gives Nothing rather than an exception. A SOAP
            ' fault from the service surfaces as a SoapException thrown by Invoke, before this
            ' line runs.
            Return CType(results(0),String)
        End Function
        
        '''<summary>Sent invoices whose send date falls in the filter's range.</summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetElectronicInvoices", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetElectronicInvoices(ByVal auth As Auth, ByVal filter As ElectronicInvoiceFilter) As ElectronicInvoiceResponse
            ' The Auth and filter objects are serialized through their public properties as child
            ' elements of the wrapped request; any property left Nothing is simply not written.
            Dim results() As Object = Me.Invoke("GetElectronicInvoices", New Object() {auth, filter})
            ' Callers should check ResultMessage before reading ElectronicInvoices, since on a
            ' refusal the list may be absent and the property left at Nothing.
            Return CType(results(0),ElectronicInvoiceResponse)
        End Function
        
        '''<summary>Uploads one invoice file (FatturaPA XML) for signing and sending to the SdI.</summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SendElectronicInvoice", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendElectronicInvoice(ByVal auth As Auth, ByVal fileName As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal file() As Byte) As SendInvoiceResponse
            ' The file bytes are sent as base64, which enlarges them by about a third: a
            ' 300,000-byte invoice becomes 400,000 characters of request body, on top of the
            ' envelope. fileName travels as a separate element and is not derived from the bytes.
            Dim results() As Object = Me.Invoke("SendElectronicInvoice", New Object() {auth, fileName, file})
            ' A transport failure or SOAP fault throws from Invoke before this cast. Reaching this
            ' line means the service answered, and its verdict is carried inside the returned
            ' object.
            Return CType(results(0),SendInvoiceResponse)
        End Function
        
        ''' <summary>
        ''' The address a call goes to: Url itself, or, when FE_HUB_URL is set, that base address
        ''' followed by Url's path (the query, such as ?wsdl, is dropped).
        ''' </summary>
        Friend Shared Function IndirizzoServizioFE(ByVal indirizzo As System.Uri) As System.Uri
            ' The variable is read on every request, not cached, so changing it inside the running
            ' process affects the very next call. GetEnvironmentVariable returns Nothing when the
            ' variable is not defined.
            Dim Base As String = Environment.GetEnvironmentVariable("FE_HUB_URL")
            ' An undefined variable and an empty one are treated alike: the address is returned
            ' unchanged, query string included.
            If String.IsNullOrEmpty(Base) Then Return indirizzo
            Return New System.Uri(Base.TrimEnd("/"c) & indirizzo.AbsolutePath)
        End Function
    End Class
    
    '''<summary>Credentials of every hub call: the customer code and the stored (encrypted) password.</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3190.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class Auth
        ''' <summary>
        ''' Written as a plain string element. Left Nothing, it is omitted from the request and the
        ''' service receives no customer code.
        ''' </summary>
        Private customerCodeField As String
        ''' <summary>
        ''' Holds whatever bytes the caller supplies; the serializer only base64-encodes them, so
        ''' any encryption has to happen before assignment.
        ''' </summary>
        Private passwordField() As Byte
        
        '''<remarks/>
        Public Property CustomerCode() As String
            Get
                Return Me.customerCodeField
            End Get
            Set
                Me.customerCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property Password() As Byte()
            Get
                ' Returns the stored array itself, so changing its elements changes what the next
                ' call sends.
                Return Me.passwordField
            End Get
            Set
                ' Stores the caller's array reference, so one Auth instance can serve many calls
                ' as long as that array is left untouched.
                Me.passwordField = value
            End Set
        End Property
    End Class
    
    '''<summary>Date range ("yyyy-MM-ddTHH:mm:ss") of GetElectronicInvoices; DataFullInvoices asks for the files too.</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3190.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class ElectronicInvoiceFilter
        ''' <summary>
        ''' Kept as text: nothing here checks or formats the date, so a wrongly shaped value reaches
        ''' the service unchanged and only its reply reveals the problem.
        ''' </summary>
        Private dateStartField As String
        ''' <summary>
        ''' Same text handling as the start date; nothing here checks that the end date comes after
        ''' the start.
        ''' </summary>
        Private dateEndField As String
        ''' <summary>
        ''' A Boolean with no Specified companion, so it is always written to the request, as false
        ''' when it was never set.
        ''' </summary>
        Private dataFullInvoicesField As Boolean
        
        '''<remarks/>
        Public Property DateStart() As String
            Get
                ' The getter and setter only pass the text through, adding no parsing or trimming.
                Return Me.dateStartField
            End Get
            Set
                Me.dateStartField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DateEnd() As String
            Get
                Return Me.dateEndField
            End Get
            Set
                Me.dateEndField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DataFullInvoices() As Boolean
            Get
                Return Me.dataFullInvoicesField
            End Get
            Set
                Me.dataFullInvoicesField = value
            End Set
        End Property
    End Class
    
    '''<summary>One invoice held by the hub. File is filled only when the filter asks for full data.</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3190.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class ElectronicInvoice
        ''' <summary>
        ''' The invoice's identifier within the hub; it is text and is not interpreted anywhere in
        ''' this code.
        ''' </summary>
        Private idField As String
        ''' <summary>
        ''' A second identifier carried beside Id; it is also text and may be Nothing when the reply
        ''' leaves it out.
        ''' </summary>
        Private idSdiField As String
        ''' <summary>
        ''' The name under which the file was stored; it is not checked against the bytes in File.
        ''' </summary>
        Private fileNameField As String
        ''' <summary>
        ''' The send date stays a string as received, so any comparison or sorting by date needs the
        ''' caller to parse it first.
        ''' </summary>
        Private dateSendField As String
        ''' <summary>
        ''' Free text from the service, mapped to no enumeration here; a new value from the service
        ''' arrives unchanged.
        ''' </summary>
        Private stateField As String
        ''' <summary>
        ''' Text accompanying State, often Nothing when the reply has nothing to add.
        ''' </summary>
        Private stateMessageField As String
        ''' <summary>
        ''' Nothing whenever the reply holds no file element; callers must test for Nothing before
        ''' writing it to disk.
        ''' </summary>
        Private fileField() As Byte
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IdSdi() As String
            Get
                Return Me.idSdiField
            End Get
            Set
                Me.idSdiField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FileName() As String
            Get
                Return Me.fileNameField
            End Get
            Set
                Me.fileNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DateSend() As String
            Get
                Return Me.dateSendField
            End Get
            Set
                Me.dateSendField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property State() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StateMessage() As String
            Get
                Return Me.stateMessageField
            End Get
            Set
                Me.stateMessageField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property File() As Byte()
            Get
                ' Returns the decoded bytes directly, so the array can be written out without any
                ' further conversion.
                Return Me.fileField
            End Get
            Set
                Me.fileField = value
            End Set
        End Property
    End Class
    
    '''<summary>ResultMessage is empty on success, else the reason of the refusal.</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3190.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class ElectronicInvoiceResponse
        ''' <summary>
        ''' Text verdict of the call. Callers branch on it before trusting the invoice list.
        ''' </summary>
        Private resultMessageField As String
        ''' <summary>
        ''' Nothing when the reply holds no list. An empty list element yields an array of length
        ''' zero, so callers must handle both cases.
        ''' </summary>
        Private electronicInvoicesField() As ElectronicInvoice
        
        '''<remarks/>
        Public Property ResultMessage() As String
            Get
                Return Me.resultMessageField
            End Get
            Set
                Me.resultMessageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ElectronicInvoices() As ElectronicInvoice()
            Get
                Return Me.electronicInvoicesField
            End Get
            Set
                Me.electronicInvoicesField = value
            End Set
        End Property
    End Class
    
    '''<summary>Answer to SendElectronicInvoice: ResultMessage empty on success, with the hub's id and state.</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3190.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class SendInvoiceResponse
        ''' <summary>
        ''' Holds the upload verdict as text. Callers must inspect it before treating Id or State as
        ''' meaningful.
        ''' </summary>
        Private resultMessageField As String
        ''' <summary>
        ''' The identifier the hub assigned to the uploaded file, needed later to match it against
        ''' entries returned by GetElectronicInvoices.
        ''' </summary>
        Private idField As String
        ''' <summary>
        ''' Status text reported right after upload; later changes are only seen by querying the
        ''' invoice list again.
        ''' </summary>
        Private stateField As String
        
        '''<remarks/>
        Public Property ResultMessage() As String
            Get
                Return Me.resultMessageField
            End Get
            Set
                Me.resultMessageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property State() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
    End Class
    
    '''<remarks>Result type of operations the program does not call.</remarks>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3190.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class StandardResponse
    End Class
    
    '''<remarks>Result type of operations the program does not call.</remarks>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3190.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class UploadElectronicInvoiceResponse
    End Class
    
    '''<remarks>Result type of operations the program does not call.</remarks>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3190.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class FileResponse
    End Class
    
    '''<remarks>Result type of operations the program does not call.</remarks>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3190.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class FileResponseInvoiceEmail
    End Class
    
    '''<remarks>Result type of operations the program does not call.</remarks>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3190.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class ElectronicInvoiceState
    End Class
    
    '''<remarks>Result type of operations the program does not call.</remarks>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3190.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class ElectronicInvoiceStateDataProcessing
    End Class
    
    '''<remarks>Result type of operations the program does not call.</remarks>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3190.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class RecipientCodeChecklistsResponse
    End Class
    
    '''<remarks>Result type of operations the program does not call.</remarks>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3190.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class AuthorizationResponse
    End Class
    
    '''<remarks>Result type of operations the program does not call.</remarks>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3190.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class TemplateResponse
    End Class
    
    '''<remarks>Result type of operations the program does not call.</remarks>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3190.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class TemplateViewerResponse
    End Class
    
    '''<remarks>Result type of operations the program does not call.</remarks>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3190.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class ElectronicInvoiceCountersResponse
    End Class
    
    '''<remarks>Result type of operations the program does not call.</remarks>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3190.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class ElectronicInvoiceCounterAnomaliesResponse
    End Class
    
    '''<remarks>Result type of operations the program does not call.</remarks>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3190.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class ElectronicInvoiceStateCountersResponse
    End Class
    
    '''<remarks>Result type of operations the program does not call.</remarks>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3190.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class ResultImporta
    End Class
    
    '''<remarks>Result type of operations the program does not call.</remarks>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3190.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class ResultInvio
    End Class
    
    ''' <summary>
    ''' Completion data for an asynchronous call whose reply is a RecipientCodeChecklistsResponse.
    ''' All the event-argument classes below share this layout and differ only in the type cast
    ''' applied in Result.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetRecipientCodeChecklistsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The decoded reply values, stored as passed in. Element 0 is the operation's return
        ''' value, and the whole array may be Nothing when the call failed or was cancelled.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can create these objects. exception, cancelled and
        ''' userState go to AsyncCompletedEventArgs, which exposes them as Error, Cancelled and
        ''' UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RecipientCodeChecklistsResponse
            Get
                ' Throws before results is touched: a TargetInvocationException wrapping Error
                ' when the call failed, or an InvalidOperationException when it was cancelled.
                ' This ordering keeps a missing results array from ever being indexed.
                Me.RaiseExceptionIfNecessary
                ' CType to a class type passes Nothing through unchanged; an element of any other
                ' runtime type raises InvalidCastException here.
                Return CType(Me.results(0),RecipientCodeChecklistsResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetElectronicInvoicesWithoutCoworkerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The array reference is kept, not copied, so whoever built these arguments must not reuse
        ''' or clear it while a handler may still read Result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ElectronicInvoiceResponse
            Get
                ' Reading Result in a handler without first checking Error or Cancelled is
                ' allowed, because this call raises the failure at that point instead of returning
                ' stale data.
                Me.RaiseExceptionIfNecessary
                ' Yields the same response type as GetElectronicInvoices, so code that reads
                ' ResultMessage and ElectronicInvoices works unchanged here.
                Return CType(Me.results(0),ElectronicInvoiceResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SetCoworkerIdForInvoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is expected to be a StandardResponse; the array's other slots, if any, are
        ''' never read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As StandardResponse
            Get
                ' Error and cancellation take priority over any value present in results, even
                ' when one was supplied.
                Me.RaiseExceptionIfNecessary
                ' StandardResponse has no members here, so the only information this Result gives
                ' is whether it is Nothing.
                Return CType(Me.results(0),StandardResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ContattoHubCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Stores the reply values of a call whose result is plain text.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' A cancelled call raises InvalidOperationException here, not a
                ' TargetInvocationException, so handlers that catch only the latter will still see
                ' the former.
                Me.RaiseExceptionIfNecessary
                ' A String cast: Nothing stays Nothing, and an empty reply value gives an empty
                ' string, which callers must keep apart from Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CheckClienteFatturaPACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Carries the outcome of the asynchronous form of the credential check, whose text has the
        ''' same meaning as the value returned by CheckClienteFatturaPA.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Runs the same error and cancel checks as every Result here; the check itself is
                ' done by the base class, which also exposes the failure through Error.
                Me.RaiseExceptionIfNecessary
                ' Callers comparing this text must compare it exactly as returned, since no
                ' trimming or case change is applied on the way.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetVersionHubCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply values of a call whose single result is a string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' The exception check comes first because results may be Nothing when the call
                ' failed, and indexing it would otherwise throw a NullReferenceException that
                ' hides the real error.
                Me.RaiseExceptionIfNecessary
                ' Returned as sent, with no parsing; any numeric or dotted meaning of the text is
                ' left to the caller.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetUrlLoginUserCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Stores the reply array for a string-valued call.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Raising here keeps the failure in the handler that reads Result, not in the code
                ' that raised the completion event.
                Me.RaiseExceptionIfNecessary
                ' A text value returned unchanged; no check is made that it is well formed before
                ' it reaches the caller.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStatesDraftElectronicInvoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 holds a whole array of ElectronicInvoiceState, not a single instance.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ElectronicInvoiceState()
            Get
                ' Error and cancellation are checked before the array is read, so a failed call
                ' never hands out a partial list.
                Me.RaiseExceptionIfNecessary
                ' The cast applies to the array as a whole: its runtime type must be
                ' ElectronicInvoiceState(), otherwise InvalidCastException is thrown. A Nothing
                ' element gives a Nothing array.
                Return CType(Me.results(0),ElectronicInvoiceState())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStatesActiveElectronicInvoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same shape as the draft-state variant: element 0 is an ElectronicInvoiceState array.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ElectronicInvoiceState()
            Get
                ' Throws on error or cancellation exactly as the draft-state variant does.
                Me.RaiseExceptionIfNecessary
                ' Callers must accept Nothing as well as an empty array, since both pass through
                ' this cast unchanged.
                Return CType(Me.results(0),ElectronicInvoiceState())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStatesPassiveElectronicInvoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds an ElectronicInvoiceState array in element 0, as the two preceding classes do.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ElectronicInvoiceState()
            Get
                ' Performs the shared error and cancel check before any indexing.
                Me.RaiseExceptionIfNecessary
                ' An array cast: each element keeps its own identity, and nothing here filters or
                ' sorts the list.
                Return CType(Me.results(0),ElectronicInvoiceState())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SetStateDraftElectronicInvoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The reply array for a call answered with a StandardResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As StandardResponse
            Get
                ' A cancelled call raises here even when results holds a value.
                Me.RaiseExceptionIfNecessary
                ' Nothing when the reply carried no response element; callers must not dereference
                ' the result without testing it.
                Return CType(Me.results(0),StandardResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class InsertDraftElectronicInvoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is an UploadElectronicInvoiceResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As UploadElectronicInvoiceResponse
            Get
                ' A failed call raises a TargetInvocationException whose InnerException is the
                ' original error.
                Me.RaiseExceptionIfNecessary
                ' The cast fails with InvalidCastException if element 0 holds an object of another
                ' type.
                Return CType(Me.results(0),UploadElectronicInvoiceResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateDraftElectronicInvoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same result type as the insert variant, so one handler body can serve both completions.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As UploadElectronicInvoiceResponse
            Get
                ' Throws before reading, in the same order as every other Result here.
                Me.RaiseExceptionIfNecessary
                ' Returns the reply object itself, without copying it.
                Return CType(Me.results(0),UploadElectronicInvoiceResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeleteDraftElectronicInvoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Stores the reply for a call answered with a StandardResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As StandardResponse
            Get
                ' Cancellation and error are reported through the exception, not through a special
                ' value in Result.
                Me.RaiseExceptionIfNecessary
                ' Nothing passes through the cast unchanged.
                Return CType(Me.results(0),StandardResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DownloadDraftElectronicInvoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is expected to be a FileResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As FileResponse
            Get
                ' The check raises on failure, so Result never returns Nothing merely because the
                ' call failed.
                Me.RaiseExceptionIfNecessary
                ' The object is handed out directly, so two reads of Result return the same
                ' instance.
                Return CType(Me.results(0),FileResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetDraftElectronicInvoicesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 has the same response type used for the sent-invoice list.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ElectronicInvoiceResponse
            Get
                ' The shared error and cancel check runs before element 0 is read.
                Me.RaiseExceptionIfNecessary
                ' Callers read ResultMessage and ElectronicInvoices from this object as they would
                ' for GetElectronicInvoices.
                Return CType(Me.results(0),ElectronicInvoiceResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetDraftElectronicInvoiceByIdCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Also cast to ElectronicInvoiceResponse; even a lookup of a single item returns the
        ''' list-shaped response.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ElectronicInvoiceResponse
            Get
                ' Raises on failure before the cast.
                Me.RaiseExceptionIfNecessary
                ' A single match would arrive as an ElectronicInvoices array of length one; an
                ' empty or Nothing array means no match was returned.
                Return CType(Me.results(0),ElectronicInvoiceResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetNomeFileZipFatturaPACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The reply array for a call that answers with text.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Error and cancel are checked first, as in every class here.
                Me.RaiseExceptionIfNecessary
                ' The text is returned exactly as received.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UploadFileFatturaPACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is the string result of the upload call.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' An upload error reaches the handler as a TargetInvocationException raised here.
                Me.RaiseExceptionIfNecessary
                ' Callers must interpret the returned text themselves; nothing here maps it to
                ' success or failure.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ImportaFatturaPACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is itself an Object array, so the result carries a list of untyped values.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Object()
            Get
                ' Raises on error or cancellation before the array is read.
                Me.RaiseExceptionIfNecessary
                ' Only the outer array is cast. Each element keeps its runtime type and must be
                ' tested and cast by the caller before use.
                Return CType(Me.results(0),Object())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ImportaParamFatturaPACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is a ResultImporta.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ResultImporta
            Get
                ' Runs the standard check before the cast.
                Me.RaiseExceptionIfNecessary
                ' Returns Nothing when the reply had no result element.
                Return CType(Me.results(0),ResultImporta)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetIdUnivocoFatturaPACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Stores the reply array for a text-valued call.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Failure or cancellation stops the read here.
                Me.RaiseExceptionIfNecessary
                ' Text passed through as received, with no validation.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class InvioSdiFatturaPACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is an untyped Object array, as in the import variant.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Object()
            Get
                ' Raises first, so a failed call never yields a half-filled array.
                Me.RaiseExceptionIfNecessary
                ' The elements of this array carry no declared type here; callers must check each
                ' with TypeOf before casting it.
                Return CType(Me.results(0),Object())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class InvioSdiParamFatturaPACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is a ResultInvio.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ResultInvio
            Get
                ' Applies the base class's error and cancel check.
                Me.RaiseExceptionIfNecessary
                ' Nothing when the reply carried no result element.
                Return CType(Me.results(0),ResultInvio)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EsitoInvioSdiFatturaPACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is again an Object array of untyped values.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Object()
            Get
                ' The check throws before anything is read.
                Me.RaiseExceptionIfNecessary
                ' Only the array itself is cast; its contents are handed over without conversion.
                Return CType(Me.results(0),Object())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SendElectronicInvoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Completion data for the asynchronous form of SendElectronicInvoice; its result type
        ''' matches the synchronous method's.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As SendInvoiceResponse
            Get
                ' A transport error or SOAP fault that the synchronous method would throw directly
                ' is raised here instead, wrapped in TargetInvocationException.
                Me.RaiseExceptionIfNecessary
                ' ResultMessage, Id and State are read from this object exactly as from the
                ' synchronous reply.
                Return CType(Me.results(0),SendInvoiceResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SendEmailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The reply array of a call answered with a StandardResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As StandardResponse
            Get
                ' Error and cancel are checked before the cast.
                Me.RaiseExceptionIfNecessary
                ' As with every StandardResponse result here, only Nothing or not-Nothing can be
                ' told apart.
                Return CType(Me.results(0),StandardResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetFileElectronicInvoiceEmailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is a FileResponseInvoiceEmail.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As FileResponseInvoiceEmail
            Get
                ' Raises on failure first.
                Me.RaiseExceptionIfNecessary
                ' The reply object is returned directly, not copied.
                Return CType(Me.results(0),FileResponseInvoiceEmail)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetListElectronicInvoicesEmailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is the list-shaped invoice response.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ElectronicInvoiceResponse
            Get
                ' The shared error and cancel check runs first.
                Me.RaiseExceptionIfNecessary
                ' Callers should check ResultMessage before reading the list, as with
                ' GetElectronicInvoices.
                Return CType(Me.results(0),ElectronicInvoiceResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAuthorizationSendEmailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is an AuthorizationResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As AuthorizationResponse
            Get
                ' Throws when the call failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                ' The same response type is also returned by GetAuthorizationVatGroup below, so
                ' one handler can read both.
                Return CType(Me.results(0),AuthorizationResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTemplateEmailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is a TemplateResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As TemplateResponse
            Get
                ' Error and cancellation are raised before reading.
                Me.RaiseExceptionIfNecessary
                ' Nothing passes through unchanged.
                Return CType(Me.results(0),TemplateResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SetTemplateEmailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The reply array of a call answered with a StandardResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As StandardResponse
            Get
                ' Runs the same check as every other Result.
                Me.RaiseExceptionIfNecessary
                ' The returned object has no members to inspect here.
                Return CType(Me.results(0),StandardResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTemplateViewerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is a TemplateViewerResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As TemplateViewerResponse
            Get
                ' Raises on failure before the cast.
                Me.RaiseExceptionIfNecessary
                ' Shares its result type with GetCustomerTemplateViewer.
                Return CType(Me.results(0),TemplateViewerResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCustomerTemplateViewerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same result type as the preceding template-viewer class.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As TemplateViewerResponse
            Get
                ' Throws on error or cancel.
                Me.RaiseExceptionIfNecessary
                ' Returned without copying.
                Return CType(Me.results(0),TemplateViewerResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SetTemplateViewerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The reply array of a call answered with a StandardResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As StandardResponse
            Get
                ' The check raises before the array is indexed.
                Me.RaiseExceptionIfNecessary
                ' Nothing when the reply carried no response element.
                Return CType(Me.results(0),StandardResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAuthorizationVatGroupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is an AuthorizationResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As AuthorizationResponse
            Get
                ' Error and cancel are checked first.
                Me.RaiseExceptionIfNecessary
                ' Same cast as GetAuthorizationSendEmail's Result.
                Return CType(Me.results(0),AuthorizationResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetElectronicInvoiceCountersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is an ElectronicInvoiceCountersResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ElectronicInvoiceCountersResponse
            Get
                ' Throws before reading on failure.
                Me.RaiseExceptionIfNecessary
                ' The cast raises InvalidCastException if element 0 holds an object of another
                ' type.
                Return CType(Me.results(0),ElectronicInvoiceCountersResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetElectronicInvoiceCounterAnomaliesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is an ElectronicInvoiceCounterAnomaliesResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ElectronicInvoiceCounterAnomaliesResponse
            Get
                ' Runs the shared check.
                Me.RaiseExceptionIfNecessary
                ' Returns the reply object or Nothing.
                Return CType(Me.results(0),ElectronicInvoiceCounterAnomaliesResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetElectronicInvoiceStateCountersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is an ElectronicInvoiceStateCountersResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ElectronicInvoiceStateCountersResponse
            Get
                ' Raises on error or cancellation.
                Me.RaiseExceptionIfNecessary
                ' Nothing passes through the cast unchanged.
                Return CType(Me.results(0),ElectronicInvoiceStateCountersResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SetStateActiveElectronicInvoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The reply array of a call answered with a StandardResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As StandardResponse
            Get
                ' The check runs before any read.
                Me.RaiseExceptionIfNecessary
                ' Only whether the result is Nothing carries information here.
                Return CType(Me.results(0),StandardResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStatesDataProcessingActiveElectronicInvoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is an array of ElectronicInvoiceStateDataProcessing, not a single object.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ElectronicInvoiceStateDataProcessing()
            Get
                ' Raises first, so a failed call never yields a partial list.
                Me.RaiseExceptionIfNecessary
                ' The runtime type of the whole array must match, otherwise InvalidCastException
                ' is thrown. Both Nothing and an empty array can come back.
                Return CType(Me.results(0),ElectronicInvoiceStateDataProcessing())
            End Get
        End Property
    End Class
    
End Namespace

Namespace com.welretec.testfppa
    
    '''<summary>
    ''' Client of the passive-invoice service (FatturaPassivaPA.svc), SOAP 1.1 document/literal.
    ''' FE_HUB_URL redirects it as it does SolutionDOC_Hub.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3190.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BasicHttpBinding_IFatturaPassivaPA", [Namespace]:="http://tempuri.org/")>  _
    Partial Public Class FatturaPassivaPA
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            ' Same construction as the hub proxy: base defaults first, then a default Url that
            ' callers may replace.
            MyBase.New
            ' Under FE_HUB_URL only "/CustomerTest/FatturaPassivaPA.svc" is kept, so a replacement
            ' host must serve that path as well as the hub's.
            Me.Url = "https://testfppa.welretec.com/CustomerTest/FatturaPassivaPA.svc"
        End Sub
        
        '''<remarks/>
        Protected Overrides Function GetWebRequest(ByVal uri As System.Uri) As System.Net.WebRequest
            ' Reuses the hub's Friend Shared helper, so one environment variable redirects both
            ' services to the same base address, and each keeps its own path.
            Return MyBase.GetWebRequest(SolutionDOC_Hub.IndirizzoServizioFE(uri))
        End Function
        
        '''<summary>The IPA codes the customer may read; a SOAP fault when the credentials are refused.</summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IFatturaPassivaPA/GetAutorizzazioni", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAutorizzazioni(ByVal codiceCliente As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal password() As Byte) As Autorizzazione
            ' Unlike the hub, credentials are passed as two separate arguments rather than in an
            ' Auth object; their order in the array must match the declaration.
            Dim results() As Object = Me.Invoke("GetAutorizzazioni", New Object() {codiceCliente, password})
            ' A refusal arrives as a SOAP fault thrown by Invoke, so a returned object means the
            ' credentials were accepted.
            Return CType(results(0),Autorizzazione)
        End Function
        
        '''<summary>Received invoices in the request's date range (codiceIpa "" = every code).</summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IFatturaPassivaPA/GetFattureParam", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFattureParam(ByVal codiceCliente As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal password() As Byte, ByVal codiceIpa As String, ByVal request As GetFattureRequest) As Fattura()
            ' All four arguments are serialized in declared order. request controls the date range
            ' through its Specified flags, not through the dates alone.
            Dim results() As Object = Me.Invoke("GetFattureParam", New Object() {codiceCliente, password, codiceIpa, request})
            ' The reply is a bare array; Nothing and a zero-length array must both be handled as
            ' no invoices.
            Return CType(results(0),Fattura())
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3190.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class Autorizzazione
        ''' <summary>
        ''' Nothing when the reply holds no list, zero length when the list is present but empty.
        ''' </summary>
        Private codiciIpaAutorizzatiLetturaField() As String
        
        '''<remarks/>
        Public Property CodiciIpaAutorizzatiLettura() As String()
            Get
                Return Me.codiciIpaAutorizzatiLetturaField
            End Get
            Set
                Me.codiciIpaAutorizzatiLetturaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3190.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class GetFattureRequest
        ''' <summary>
        ''' A Date value, so it cannot be Nothing; when never set it holds Date.MinValue.
        ''' </summary>
        Private dataInizioField As Date
        ''' <summary>
        ''' XmlSerializer writes DataInizio only while this flag is True. Setting the date alone
        ''' sends no start date.
        ''' </summary>
        Private dataInizioFieldSpecified As Boolean
        ''' <summary>
        ''' Same rule as the start date: an unset value is Date.MinValue, and it is sent only when
        ''' DataFineSpecified is True.
        ''' </summary>
        Private dataFineField As Date
        ''' <summary>
        ''' Controls whether DataFine is written. The serializer also sets it to True when reading a
        ''' reply that contains the element.
        ''' </summary>
        Private dataFineFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property DataInizio() As Date
            Get
                ' The serializer writes the value as an xs:dateTime whose offset depends on the
                ' Date's Kind: Local values carry the machine's offset, Utc values end in "Z", and
                ' Unspecified values carry none.
                Return Me.dataInizioField
            End Get
            Set
                Me.dataInizioField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DataInizioSpecified() As Boolean
            Get
                ' XmlIgnore keeps this flag itself out of the XML; it only steers whether the date
                ' element is written.
                Return Me.dataInizioFieldSpecified
            End Get
            Set
                ' Must be set to True after assigning DataInizio, or the assignment has no effect
                ' on the request.
                Me.dataInizioFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DataFine() As Date
            Get
                Return Me.dataFineField
            End Get
            Set
                Me.dataFineField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DataFineSpecified() As Boolean
            Get
                ' Like the start flag, this never appears in the message.
                Return Me.dataFineFieldSpecified
            End Get
            Set
                ' Forgetting this leaves the range open at the end, since no end element is sent.
                Me.dataFineFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<summary>One received invoice: the SdI id, file name, reception date and the file.</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3190.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class Fattura
        ''' <summary>
        ''' A text identifier passed through unchanged.
        ''' </summary>
        Private identificativoSdiField As String
        ''' <summary>
        ''' The name of the file as the service reports it; it is not checked against the bytes in
        ''' File.
        ''' </summary>
        Private nomeFileField As String
        ''' <summary>
        ''' Kept as a string, unlike the Date fields of the request, so it must be parsed before any
        ''' date comparison.
        ''' </summary>
        Private dataRicezioneField As String
        ''' <summary>
        ''' Decoded from base64 by the serializer; Nothing when the reply has no file element.
        ''' </summary>
        Private fileField() As Byte
        
        '''<remarks/>
        Public Property IdentificativoSdi() As String
            Get
                Return Me.identificativoSdiField
            End Get
            Set
                Me.identificativoSdiField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NomeFile() As String
            Get
                Return Me.nomeFileField
            End Get
            Set
                Me.nomeFileField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DataRicezione() As String
            Get
                Return Me.dataRicezioneField
            End Get
            Set
                Me.dataRicezioneField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property File() As Byte()
            Get
                ' Returns the decoded bytes directly, ready to be written out.
                Return Me.fileField
            End Get
            Set
                Me.fileField = value
            End Set
        End Property
    End Class
End Namespace
