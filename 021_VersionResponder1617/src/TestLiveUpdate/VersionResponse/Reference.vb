' Wraps a remote SOAP web service so that callers can query versions, file names, file sizes and
' bulletins by year and log downloads, through plain method calls. Each remote operation has a
' blocking method that calls Invoke and takes element 0 of the returned array, and an async pair
' that calls InvokeAsync. The async pair passes a lazily created callback, and that callback
' converts InvokeCompletedEventArgs into a typed args object and raises the matching event. The
' endpoint comes from application settings in the constructor. The shadowed Url and
' UseDefaultCredentials properties share one flag, so that default credentials turned on
' automatically for a localhost endpoint are turned off again when the URL moves elsewhere.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace TestLiveUpdate.VersionResponse
    
    ''' <summary>
    ''' Client proxy whose methods map one-to-one onto the operations of the VersionResponseSoap
    ''' binding; DebuggerStepThrough makes the debugger step over these members rather than into
    ''' them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="VersionResponseSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class VersionResponse
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callbacks, one per operation, stay Nothing until that operation's first async
        ''' call creates them; later calls reuse the same delegate instead of allocating a new one
        ''' each time.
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
        ''' False only when the constructor itself switched on default credentials for a local
        ''' endpoint; any assignment through the UseDefaultCredentials property, or a non-local URL
        ''' at construction, makes it True so the Url setter stops touching credentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The order matters: Url is set first, and the flag is decided after it, so the credential
        ''' logic reflects the configured endpoint.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowing Url setter; MyBase.Url is still empty here, so
            ' IsLocalFileSystemWebService returns False and the setter leaves credentials alone on
            ' this first assignment.
            Me.Url = My.MySettings.Default.VersionResponder1617_TestLiveUpdate_VersionResponse_VersionResponse
            ' For example, a configured endpoint on host localhost, port 8080, counts as local, so
            ' default credentials are enabled; the flag stays False to record that the caller did
            ' not choose them.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the endpoint can undo the automatic localhost
        ''' credential choice made in the constructor.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the old URL is local, credentials were set only
                ' automatically, and the new URL is not local. Example: built on localhost port
                ' 8080, then pointed at a remote host on port 80, credentials drop to False; had
                ' the caller assigned UseDefaultCredentials, nothing changes.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes MyBase directly so the flag is not flipped to explicit by this
                    ' automatic reset.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, even of False or of the current value, marks the credentials as
        ''' caller-chosen, which disables the automatic reset in the Url setter for the life of the
        ''' object.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Completion events for the async methods; each carries its own args type, and an event
        ''' with no subscribers means the async result is simply dropped.
        ''' </summary>
        Public Event LogDownloadCompleted As LogDownloadCompletedEventHandler
        
        Public Event CurrentVersionCompleted As CurrentVersionCompletedEventHandler
        
        Public Event FileSizeCompleted As FileSizeCompletedEventHandler
        
        Public Event FilenameCompleted As FilenameCompletedEventHandler
        
        Public Event Filename1Completed As Filename1CompletedEventHandler
        
        Public Event BulletinNumberCompleted As BulletinNumberCompletedEventHandler
        
        Public Event BulletinSubjectCompleted As BulletinSubjectCompletedEventHandler
        
        Public Event BulletinPathCompleted As BulletinPathCompletedEventHandler
        
        Public Event CYNETECCurrentVersionCompleted As CYNETECCurrentVersionCompletedEventHandler
        
        Public Event CYNETECFilePathCompleted As CYNETECFilePathCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal wrapped style: the three parameters become child elements of a request
        ''' element named after the operation, and the SOAP action header is the first attribute
        ''' argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LogDownload", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LogDownload(ByVal Year As String, ByVal Customer As String, ByVal Product As String) As String
            ' Arguments must be passed in the declared order because Invoke serializes them
            ' positionally; results(0) holds the single return element.
            Dim results() As Object = Me.Invoke("LogDownload", New Object() {Year, Customer, Product})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload with no user state, so callers cannot tell concurrent LogDownload
        ''' calls apart or cancel one by state.
        ''' </summary>
        Public Overloads Sub LogDownloadAsync(ByVal Year As String, ByVal Customer As String, ByVal Product As String)
            Me.LogDownloadAsync(Year, Customer, Product, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is returned unchanged in the completion args and is the key CancelAsync uses
        ''' to find this call.
        ''' </summary>
        Public Overloads Sub LogDownloadAsync(ByVal Year As String, ByVal Customer As String, ByVal Product As String, ByVal userState As Object)
            ' Created on first use and cached, so every LogDownload completion goes through the
            ' same delegate.
            If (Me.LogDownloadOperationCompleted Is Nothing) Then
                Me.LogDownloadOperationCompleted = AddressOf Me.OnLogDownloadOperationCompleted
            End If
            ' Returns at once; the response, an error or a cancellation is reported later through
            ' the callback rather than thrown here.
            Me.InvokeAsync("LogDownload", New Object() {Year, Customer, Product}, Me.LogDownloadOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the InvokeCompletedEventArgs built by the base class and repackages them as the
        ''' typed args the LogDownloadCompleted event declares.
        ''' </summary>
        Private Sub OnLogDownloadOperationCompleted(ByVal arg As Object)
            ' LogDownloadCompletedEvent is the implicit backing field of the event; the check
            ' skips the cast and allocation when nobody is listening.
            If (Not (Me.LogDownloadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A server fault is not thrown here: it travels in Error and surfaces only when a
                ' handler reads Result.
                RaiseEvent LogDownloadCompleted(Me, New LogDownloadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Single-parameter operation with the same wrapped literal binding; Year is sent as a
        ''' string, not a number.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CurrentVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CurrentVersion(ByVal Year As String) As String
            Dim results() As Object = Me.Invoke("CurrentVersion", New Object() {Year})
            ' The cast assumes the response element is text; any conversion failure is thrown to
            ' the caller of CurrentVersion.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CurrentVersionAsync(ByVal Year As String)
            Me.CurrentVersionAsync(Year, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy-callback pattern as LogDownloadAsync, with its own cached delegate and event.
        ''' </summary>
        Public Overloads Sub CurrentVersionAsync(ByVal Year As String, ByVal userState As Object)
            If (Me.CurrentVersionOperationCompleted Is Nothing) Then
                Me.CurrentVersionOperationCompleted = AddressOf Me.OnCurrentVersionOperationCompleted
            End If
            Me.InvokeAsync("CurrentVersion", New Object() {Year}, Me.CurrentVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnCurrentVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.CurrentVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CurrentVersionCompleted(Me, New CurrentVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Only operation whose return type is Long, so the response element is deserialized as a
        ''' 64-bit integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FileSize", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FileSize(ByVal Year As String) As Long
            Dim results() As Object = Me.Invoke("FileSize", New Object() {Year})
            ' CType unboxes the deserialized Long from the object array.
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub FileSizeAsync(ByVal Year As String)
            Me.FileSizeAsync(Year, Nothing)
        End Sub
        
        Public Overloads Sub FileSizeAsync(ByVal Year As String, ByVal userState As Object)
            If (Me.FileSizeOperationCompleted Is Nothing) Then
                Me.FileSizeOperationCompleted = AddressOf Me.OnFileSizeOperationCompleted
            End If
            ' The result arrives through FileSizeCompleted, not as a return value.
            Me.InvokeAsync("FileSize", New Object() {Year}, Me.FileSizeOperationCompleted, userState)
        End Sub
        
        Private Sub OnFileSizeOperationCompleted(ByVal arg As Object)
            If (Not (Me.FileSizeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FileSizeCompleted(Me, New FileSizeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' First of two Filename overloads; this one keeps the default message name and action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Filename", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Filename(ByVal Year As String) As String
            Dim results() As Object = Me.Invoke("Filename", New Object() {Year})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub FilenameAsync(ByVal Year As String)
            Me.FilenameAsync(Year, Nothing)
        End Sub
        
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
        
        ''' <summary>
        ''' MessageName Filename1 tells the two Filename overloads apart inside the proxy, while the
        ''' wire uses the FilenameAndWriteToDB action and request element and reads the result from
        ''' FilenameAndWriteToDBResult.
        ''' </summary>
        <System.Web.Services.WebMethodAttribute(MessageName:="Filename1"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FilenameAndWriteToDB", RequestElementName:="FilenameAndWriteToDB", RequestNamespace:="http://tempuri.org/", ResponseElementName:="FilenameAndWriteToDBResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Filename(ByVal Year As String, ByVal Customer As String, ByVal ID As String) As <System.Xml.Serialization.XmlElementAttribute("FilenameAndWriteToDBResult")> String
            ' Invoke is given the message name Filename1 rather than the method name, because two
            ' methods share the name Filename and the base class finds the metadata by message
            ' name.
            Dim results() As Object = Me.Invoke("Filename1", New Object() {Year, Customer, ID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The async members and the event carry the message name Filename1, which keeps them apart
        ''' from the one-parameter FilenameAsync overloads.
        ''' </summary>
        Public Overloads Sub Filename1Async(ByVal Year As String, ByVal Customer As String, ByVal ID As String)
            Me.Filename1Async(Year, Customer, ID, Nothing)
        End Sub
        
        Public Overloads Sub Filename1Async(ByVal Year As String, ByVal Customer As String, ByVal ID As String, ByVal userState As Object)
            If (Me.Filename1OperationCompleted Is Nothing) Then
                Me.Filename1OperationCompleted = AddressOf Me.OnFilename1OperationCompleted
            End If
            ' The operation name passed here must match the MessageName above, or InvokeAsync
            ' cannot find the method metadata.
            Me.InvokeAsync("Filename1", New Object() {Year, Customer, ID}, Me.Filename1OperationCompleted, userState)
        End Sub
        
        Private Sub OnFilename1OperationCompleted(ByVal arg As Object)
            If (Not (Me.Filename1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Filename1Completed(Me, New Filename1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The three Bulletin operations each take only Year and return a string, following the
        ''' same blocking-plus-async pattern.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/BulletinNumber", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BulletinNumber(ByVal Year As String) As String
            Dim results() As Object = Me.Invoke("BulletinNumber", New Object() {Year})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub BulletinNumberAsync(ByVal Year As String)
            Me.BulletinNumberAsync(Year, Nothing)
        End Sub
        
        Public Overloads Sub BulletinNumberAsync(ByVal Year As String, ByVal userState As Object)
            If (Me.BulletinNumberOperationCompleted Is Nothing) Then
                Me.BulletinNumberOperationCompleted = AddressOf Me.OnBulletinNumberOperationCompleted
            End If
            Me.InvokeAsync("BulletinNumber", New Object() {Year}, Me.BulletinNumberOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' As with the other handlers, the typed args wrap the raw results array, and errors are
        ''' deferred until Result is read.
        ''' </summary>
        Private Sub OnBulletinNumberOperationCompleted(ByVal arg As Object)
            If (Not (Me.BulletinNumberCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent BulletinNumberCompleted(Me, New BulletinNumberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/BulletinSubject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BulletinSubject(ByVal Year As String) As String
            Dim results() As Object = Me.Invoke("BulletinSubject", New Object() {Year})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub BulletinSubjectAsync(ByVal Year As String)
            Me.BulletinSubjectAsync(Year, Nothing)
        End Sub
        
        Public Overloads Sub BulletinSubjectAsync(ByVal Year As String, ByVal userState As Object)
            If (Me.BulletinSubjectOperationCompleted Is Nothing) Then
                Me.BulletinSubjectOperationCompleted = AddressOf Me.OnBulletinSubjectOperationCompleted
            End If
            Me.InvokeAsync("BulletinSubject", New Object() {Year}, Me.BulletinSubjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnBulletinSubjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.BulletinSubjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent BulletinSubjectCompleted(Me, New BulletinSubjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the bulletin path as a plain string; the proxy does no checking of its form.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/BulletinPath", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BulletinPath(ByVal Year As String) As String
            Dim results() As Object = Me.Invoke("BulletinPath", New Object() {Year})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub BulletinPathAsync(ByVal Year As String)
            Me.BulletinPathAsync(Year, Nothing)
        End Sub
        
        Public Overloads Sub BulletinPathAsync(ByVal Year As String, ByVal userState As Object)
            If (Me.BulletinPathOperationCompleted Is Nothing) Then
                Me.BulletinPathOperationCompleted = AddressOf Me.OnBulletinPathOperationCompleted
            End If
            Me.InvokeAsync("BulletinPath", New Object() {Year}, Me.BulletinPathOperationCompleted, userState)
        End Sub
        
        Private Sub OnBulletinPathOperationCompleted(ByVal arg As Object)
            If (Not (Me.BulletinPathCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent BulletinPathCompleted(Me, New BulletinPathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The remaining two operations also take only Year and return a string, with the same
        ''' pattern and their own cached callbacks and events.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CYNETECCurrentVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CYNETECCurrentVersion(ByVal Year As String) As String
            Dim results() As Object = Me.Invoke("CYNETECCurrentVersion", New Object() {Year})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CYNETECCurrentVersionAsync(ByVal Year As String)
            Me.CYNETECCurrentVersionAsync(Year, Nothing)
        End Sub
        
        Public Overloads Sub CYNETECCurrentVersionAsync(ByVal Year As String, ByVal userState As Object)
            If (Me.CYNETECCurrentVersionOperationCompleted Is Nothing) Then
                Me.CYNETECCurrentVersionOperationCompleted = AddressOf Me.OnCYNETECCurrentVersionOperationCompleted
            End If
            Me.InvokeAsync("CYNETECCurrentVersion", New Object() {Year}, Me.CYNETECCurrentVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnCYNETECCurrentVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.CYNETECCurrentVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CYNETECCurrentVersionCompleted(Me, New CYNETECCurrentVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same binding style; the SOAP action and element names come from the operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CYNETECFilePath", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CYNETECFilePath(ByVal Year As String) As String
            Dim results() As Object = Me.Invoke("CYNETECFilePath", New Object() {Year})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CYNETECFilePathAsync(ByVal Year As String)
            Me.CYNETECFilePathAsync(Year, Nothing)
        End Sub
        
        Public Overloads Sub CYNETECFilePathAsync(ByVal Year As String, ByVal userState As Object)
            If (Me.CYNETECFilePathOperationCompleted Is Nothing) Then
                Me.CYNETECFilePathOperationCompleted = AddressOf Me.OnCYNETECFilePathOperationCompleted
            End If
            Me.InvokeAsync("CYNETECFilePath", New Object() {Year}, Me.CYNETECFilePathOperationCompleted, userState)
        End Sub
        
        Private Sub OnCYNETECFilePathOperationCompleted(ByVal arg As Object)
            If (Not (Me.CYNETECFilePathCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CYNETECFilePathCompleted(Me, New CYNETECFilePathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending async call started with this userState; its completion args then
        ''' report Cancelled, and reading Result throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an endpoint counts as local: only a host spelled localhost, in any
        ''' letter case, on a port of 1024 or higher.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing URL, or the String.Empty instance itself, counts as not local before any
            ' Uri parsing happens.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A string that is not an absolute URI makes the Uri constructor throw here, which
            ' propagates out of the Url setter or the constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Typed completion args for LogDownloadAsync; it adds a string Result on top of the Error,
    ''' Cancelled and UserState that AsyncCompletedEventArgs already carries.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LogDownloadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results array taken from InvokeCompletedEventArgs; element 0 is the operation's
        ''' return value.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend so that only code in this assembly, such as the proxy's completion handler, can
        ''' construct it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws a TargetInvocationException wrapping Error if the call failed, or an
                ' InvalidOperationException if it was cancelled, so results is read only after a
                ' successful call.
                Me.RaiseExceptionIfNecessary
                ' The cast reads the same element 0 that the blocking LogDownload returns.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace
