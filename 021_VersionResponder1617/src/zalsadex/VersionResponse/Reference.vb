' Wraps a remote SOAP web service in a client class and one result-carrying event-args class.
' Every remote operation comes in a blocking form, which calls Invoke and casts the first returned
' value, and an Async form, which calls InvokeAsync with a cached completion callback. That
' callback turns the library's InvokeCompletedEventArgs into a typed event. The class also keeps
' UseDefaultCredentials in step with the endpoint URL, through a flag that records whether the
' caller ever set credentials by hand. The constructor takes the endpoint URL from application
' settings and decides the starting credential behaviour before any call is made.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace zalsadex.VersionResponse
    
    ''' <summary>
    ''' Client proxy whose methods are bound, through their SOAP attributes, to document/literal
    ''' wrapped messages, so each parameter travels as a child element named after it. The binding
    ''' name on this class must match the service description for the base class to route the calls.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="VersionResponseSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class VersionResponse
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' This field and the nine like it below each hold the delegate handed to InvokeAsync for
        ''' one operation. Each stays Nothing until that operation's first Async call, is created
        ''' once, and is then reused for every later call on this instance.
        ''' </summary>
        Private LogDownloadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CurrentVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FileSizeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FilenameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Filename1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private BulletinNumberOperationCompleted As System.Threading.SendOrPostCallback
        
        Private BulletinSubjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private BulletinPathOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CYNETECCurrentVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CYNETECFilePathOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Is true once credentials have been chosen on purpose, either by a caller or because the
        ''' starting URL was not a local test endpoint. While it is false, the Url setter may switch
        ''' default credentials off again when the endpoint moves away from localhost.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor runs first, so the URL assigned next goes through the shadowed
            ' Url setter below while the flag above still has its default of False.
            MyBase.New
            Me.Url = My.MySettings.Default.VersionResponder1617_zalsadex_VersionResponse_VersionResponse
            ' For a localhost URL on a port of 1024 or above, default credentials are switched on.
            ' The flag is then reset to False, which undoes the True that the shadowed
            ' UseDefaultCredentials setter just wrote, so this choice still counts as automatic.
            ' Any other URL counts as explicitly configured.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows rather than overrides the base property, so a caller holding this object through
        ''' a base-class reference bypasses the credential logic here.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current URL is local, credentials were never
                ' set explicitly, and the new URL is not local. For example, moving from a
                ' localhost address on port 8080 to a remote host turns default credentials off.
                ' Moving between two local addresses leaves them unchanged.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so that the explicit-set flag is not
                    ' touched, and the automatic credential handling keeps working for later URL
                    ' changes.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that every assignment made through this class is recorded as a deliberate
        ''' choice, whether the value is True or False.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' From here on the Url setter will not override the caller's credential setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event LogDownloadCompleted As LogDownloadCompletedEventHandler
        
        '''<remarks/>
        Public Event CurrentVersionCompleted As CurrentVersionCompletedEventHandler
        
        '''<remarks/>
        Public Event FileSizeCompleted As FileSizeCompletedEventHandler
        
        '''<remarks/>
        Public Event FilenameCompleted As FilenameCompletedEventHandler
        
        '''<remarks/>
        Public Event Filename1Completed As Filename1CompletedEventHandler
        
        '''<remarks/>
        Public Event BulletinNumberCompleted As BulletinNumberCompletedEventHandler
        
        '''<remarks/>
        Public Event BulletinSubjectCompleted As BulletinSubjectCompletedEventHandler
        
        '''<remarks/>
        Public Event BulletinPathCompleted As BulletinPathCompletedEventHandler
        
        '''<remarks/>
        Public Event CYNETECCurrentVersionCompleted As CYNETECCurrentVersionCompletedEventHandler
        
        '''<remarks/>
        Public Event CYNETECFilePathCompleted As CYNETECFilePathCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LogDownload", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LogDownload(ByVal Year As String, ByVal Customer As String, ByVal Product As String) As String
            ' Invoke serializes the three strings as the request's child elements in this order,
            ' sends the request and waits. A SOAP fault from the server comes back as an exception
            ' rather than as a result.
            Dim results() As Object = Me.Invoke("LogDownload", New Object() {Year, Customer, Product})
            ' The wrapped response carries a single return element, so the reply always sits at
            ' index 0 of the results array.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub LogDownloadAsync(ByVal Year As String, ByVal Customer As String, ByVal Product As String)
            ' Passing Nothing as the user state means the call cannot be told apart from other
            ' state-less calls in the completion event or singled out by CancelAsync.
            Me.LogDownloadAsync(Year, Customer, Product, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LogDownloadAsync(ByVal Year As String, ByVal Customer As String, ByVal Product As String, ByVal userState As Object)
            ' Lazily binds the completion delegate the first time it is needed, so repeated Async
            ' calls share one delegate instead of creating a new one each time.
            If (Me.LogDownloadOperationCompleted Is Nothing) Then
                Me.LogDownloadOperationCompleted = AddressOf Me.OnLogDownloadOperationCompleted
            End If
            ' Returns at once. When the request finishes, fails or is cancelled, the base class
            ' calls the cached delegate with an InvokeCompletedEventArgs.
            Me.InvokeAsync("LogDownload", New Object() {Year, Customer, Product}, Me.LogDownloadOperationCompleted, userState)
        End Sub
        
        Private Sub OnLogDownloadOperationCompleted(ByVal arg As Object)
            ' LogDownloadCompletedEvent is the hidden backing field that Visual Basic declares for
            ' the event. It is Nothing while no handler is attached, so with no subscribers the
            ' completion is dropped quietly.
            If (Not (Me.LogDownloadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, error, cancellation flag and user state are passed through unchanged. A
                ' failed or cancelled call therefore still raises the event, and the failure only
                ' surfaces when the handler reads Result.
                RaiseEvent LogDownloadCompleted(Me, New LogDownloadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CurrentVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CurrentVersion(ByVal Year As String) As String
            ' Same blocking pattern as LogDownload, but with the year as the only request element.
            Dim results() As Object = Me.Invoke("CurrentVersion", New Object() {Year})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CurrentVersionAsync(ByVal Year As String)
            Me.CurrentVersionAsync(Year, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CurrentVersionAsync(ByVal Year As String, ByVal userState As Object)
            If (Me.CurrentVersionOperationCompleted Is Nothing) Then
                Me.CurrentVersionOperationCompleted = AddressOf Me.OnCurrentVersionOperationCompleted
            End If
            ' The CurrentVersion request reuses the cached completion delegate. Its event is
            ' raised only if a handler is attached when the reply arrives, not when the call
            ' starts.
            Me.InvokeAsync("CurrentVersion", New Object() {Year}, Me.CurrentVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnCurrentVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.CurrentVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CurrentVersionCompleted(Me, New CurrentVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FileSize", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FileSize(ByVal Year As String) As Long
            ' This operation returns a number, unlike the others, which all return strings.
            Dim results() As Object = Me.Invoke("FileSize", New Object() {Year})
            ' CType of an Object to Long unboxes a numeric reply. A reply of Nothing would convert
            ' to 0 under Visual Basic's conversion rules rather than throw.
            Return CType(results(0),Long)
        End Function
        
        '''<remarks/>
        Public Overloads Sub FileSizeAsync(ByVal Year As String)
            Me.FileSizeAsync(Year, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub FileSizeAsync(ByVal Year As String, ByVal userState As Object)
            If (Me.FileSizeOperationCompleted Is Nothing) Then
                Me.FileSizeOperationCompleted = AddressOf Me.OnFileSizeOperationCompleted
            End If
            Me.InvokeAsync("FileSize", New Object() {Year}, Me.FileSizeOperationCompleted, userState)
        End Sub
        
        Private Sub OnFileSizeOperationCompleted(ByVal arg As Object)
            If (Not (Me.FileSizeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FileSizeCompleted(Me, New FileSizeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Filename", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Filename(ByVal Year As String) As String
            ' One-parameter Filename overload. The three-parameter overload below shares this name
            ' in code but is sent as a different message.
            Dim results() As Object = Me.Invoke("Filename", New Object() {Year})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub FilenameAsync(ByVal Year As String)
            Me.FilenameAsync(Year, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub FilenameAsync(ByVal Year As String, ByVal userState As Object)
            If (Me.FilenameOperationCompleted Is Nothing) Then
                Me.FilenameOperationCompleted = AddressOf Me.OnFilenameOperationCompleted
            End If
            Me.InvokeAsync("Filename", New Object() {Year}, Me.FilenameOperationCompleted, userState)
        End Sub
        
        Private Sub OnFilenameOperationCompleted(ByVal arg As Object)
            If (Not (Me.FilenameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FilenameCompleted(Me, New FilenameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FilenameAndWriteToDB", RequestElementName:="FilenameAndWriteToDB", RequestNamespace:="http://tempuri.org/", ResponseElementName:="FilenameAndWriteToDBResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="Filename1")>  _
        Public Function Filename(ByVal Year As String, ByVal Customer As String, ByVal ID As String) As <System.Xml.Serialization.XmlElementAttribute("FilenameAndWriteToDBResult")> String
            ' Invoke is keyed by "Filename1", which matches the MessageName given on this
            ' overload, so the base class can tell it apart from the one-parameter Filename. On
            ' the wire the request element is FilenameAndWriteToDB, and the reply is read from
            ' FilenameAndWriteToDBResult.
            Dim results() As Object = Me.Invoke("Filename1", New Object() {Year, Customer, ID})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Filename1Async(ByVal Year As String, ByVal Customer As String, ByVal ID As String)
            ' The Async pair for this overload is named Filename1Async, because two Async
            ' overloads called FilenameAsync with these signatures would clash with the
            ' one-parameter versions above.
            Me.Filename1Async(Year, Customer, ID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Filename1Async(ByVal Year As String, ByVal Customer As String, ByVal ID As String, ByVal userState As Object)
            If (Me.Filename1OperationCompleted Is Nothing) Then
                Me.Filename1OperationCompleted = AddressOf Me.OnFilename1OperationCompleted
            End If
            ' The operation name passed here must stay "Filename1" to match the MessageName
            ' attribute. The one-parameter Filename name would select the wrong request layout.
            Me.InvokeAsync("Filename1", New Object() {Year, Customer, ID}, Me.Filename1OperationCompleted, userState)
        End Sub
        
        Private Sub OnFilename1OperationCompleted(ByVal arg As Object)
            ' Raised through its own Filename1Completed event, so handlers for the one-parameter
            ' Filename never see these replies.
            If (Not (Me.Filename1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Filename1Completed(Me, New Filename1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/BulletinNumber", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BulletinNumber(ByVal Year As String) As String
            ' Year-only operation, handled the same way as CurrentVersion.
            Dim results() As Object = Me.Invoke("BulletinNumber", New Object() {Year})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub BulletinNumberAsync(ByVal Year As String)
            Me.BulletinNumberAsync(Year, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub BulletinNumberAsync(ByVal Year As String, ByVal userState As Object)
            If (Me.BulletinNumberOperationCompleted Is Nothing) Then
                Me.BulletinNumberOperationCompleted = AddressOf Me.OnBulletinNumberOperationCompleted
            End If
            ' Async form of BulletinNumber. Completion is reported through BulletinNumberCompleted
            ' with the caller's userState attached.
            Me.InvokeAsync("BulletinNumber", New Object() {Year}, Me.BulletinNumberOperationCompleted, userState)
        End Sub
        
        Private Sub OnBulletinNumberOperationCompleted(ByVal arg As Object)
            If (Not (Me.BulletinNumberCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent BulletinNumberCompleted(Me, New BulletinNumberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/BulletinSubject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BulletinSubject(ByVal Year As String) As String
            ' Same single-parameter blocking pattern. The string reply is taken from index 0.
            Dim results() As Object = Me.Invoke("BulletinSubject", New Object() {Year})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub BulletinSubjectAsync(ByVal Year As String)
            Me.BulletinSubjectAsync(Year, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub BulletinSubjectAsync(ByVal Year As String, ByVal userState As Object)
            If (Me.BulletinSubjectOperationCompleted Is Nothing) Then
                Me.BulletinSubjectOperationCompleted = AddressOf Me.OnBulletinSubjectOperationCompleted
            End If
            ' Async form of BulletinSubject, with the same lazy callback and event-raising path as
            ' the other operations.
            Me.InvokeAsync("BulletinSubject", New Object() {Year}, Me.BulletinSubjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnBulletinSubjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.BulletinSubjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent BulletinSubjectCompleted(Me, New BulletinSubjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/BulletinPath", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BulletinPath(ByVal Year As String) As String
            ' Same single-parameter blocking pattern, for the BulletinPath operation.
            Dim results() As Object = Me.Invoke("BulletinPath", New Object() {Year})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub BulletinPathAsync(ByVal Year As String)
            Me.BulletinPathAsync(Year, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub BulletinPathAsync(ByVal Year As String, ByVal userState As Object)
            If (Me.BulletinPathOperationCompleted Is Nothing) Then
                Me.BulletinPathOperationCompleted = AddressOf Me.OnBulletinPathOperationCompleted
            End If
            ' Async form of BulletinPath. Results reach subscribers only through
            ' BulletinPathCompleted.
            Me.InvokeAsync("BulletinPath", New Object() {Year}, Me.BulletinPathOperationCompleted, userState)
        End Sub
        
        Private Sub OnBulletinPathOperationCompleted(ByVal arg As Object)
            If (Not (Me.BulletinPathCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent BulletinPathCompleted(Me, New BulletinPathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CYNETECCurrentVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CYNETECCurrentVersion(ByVal Year As String) As String
            ' Year-only version query that follows the same Invoke-then-cast pattern. A fault or
            ' transport failure propagates as an exception from Invoke.
            Dim results() As Object = Me.Invoke("CYNETECCurrentVersion", New Object() {Year})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CYNETECCurrentVersionAsync(ByVal Year As String)
            Me.CYNETECCurrentVersionAsync(Year, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CYNETECCurrentVersionAsync(ByVal Year As String, ByVal userState As Object)
            If (Me.CYNETECCurrentVersionOperationCompleted Is Nothing) Then
                Me.CYNETECCurrentVersionOperationCompleted = AddressOf Me.OnCYNETECCurrentVersionOperationCompleted
            End If
            ' Async form of the version query above, which completes through its own dedicated
            ' event.
            Me.InvokeAsync("CYNETECCurrentVersion", New Object() {Year}, Me.CYNETECCurrentVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnCYNETECCurrentVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.CYNETECCurrentVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CYNETECCurrentVersionCompleted(Me, New CYNETECCurrentVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CYNETECFilePath", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CYNETECFilePath(ByVal Year As String) As String
            ' Last year-only operation. The request is built and the reply unpacked exactly as in
            ' the ones before it.
            Dim results() As Object = Me.Invoke("CYNETECFilePath", New Object() {Year})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CYNETECFilePathAsync(ByVal Year As String)
            Me.CYNETECFilePathAsync(Year, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CYNETECFilePathAsync(ByVal Year As String, ByVal userState As Object)
            If (Me.CYNETECFilePathOperationCompleted Is Nothing) Then
                Me.CYNETECFilePathOperationCompleted = AddressOf Me.OnCYNETECFilePathOperationCompleted
            End If
            ' Async form of the file-path query. The operation name string must match the method
            ' name above for the base class to find the SOAP mapping.
            Me.InvokeAsync("CYNETECFilePath", New Object() {Year}, Me.CYNETECFilePathOperationCompleted, userState)
        End Sub
        
        Private Sub OnCYNETECFilePathOperationCompleted(ByVal arg As Object)
            If (Not (Me.CYNETECFilePathCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CYNETECFilePathCompleted(Me, New CYNETECFilePathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base class, which cancels the pending Async call started with this
            ' same userState. The cancelled call still completes through its event, with Cancelled
            ' set.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats a URL as a local test endpoint only when its host is localhost, in any letter
        ''' case, and its port is 1024 or above. For example, a localhost URL on port 8080 returns
        ''' True, while a localhost URL with no port returns False because the HTTP default port 80
        ''' is below 1024.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing URL counts as not local, so the constructor and Url setter can call this
            ' before any endpoint is configured.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws on a string that is not an absolute URI, so a relative or
            ' malformed URL raises an exception here instead of returning False.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Any other host, including an IP address for the local machine, counts as not local.
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LogDownloadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw results array from the completed call. Only index 0 is read, and only
        ''' through Result, so that a failure is checked before the value is used.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly, such as the proxy's completion handler, builds
        ''' these arguments. Error, cancellation and user state go to the standard
        ''' AsyncCompletedEventArgs base.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws instead of returning a value when the call failed or was cancelled. A
                ' handler should check Error or Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                ' Same cast as the blocking LogDownload, so both forms deliver the server's reply
                ' in the same shape.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace
