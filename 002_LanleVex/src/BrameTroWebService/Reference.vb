' Acts as a SOAP client for a remote registration service, together with the XML-serializable data
' classes that travel in its messages. Each remote operation on Registration has two forms. One is
' a blocking method that calls Invoke and casts the first returned value. The other is a pair of
' Async overloads that lazily cache a SendOrPostCallback, call InvokeAsync, and raise a typed
' Completed event from a private On...OperationCompleted handler. The constructor and the shadowed
' Url and UseDefaultCredentials properties share one flag: the current user's default credentials,
' switched on automatically for a localhost endpoint on port 1024 or above, are switched off again
' when the URL moves elsewhere, unless the caller set them explicitly. RegistrationVehicle,
' RegistrationInfo and the FF_ classes hold no logic; XmlSerializer reads and writes their public
' properties in the service's XML namespace.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace BrameTroWebService
    
    ''' <summary>
    ''' The binding attribute ties every SoapDocumentMethod below to the binding named
    ''' RegistrationSoap. Each operation is sent as document/literal with wrapped parameters, so the
    ''' method name and parameter names become XML element names and must keep matching the
    ''' service's description. DesignerCategory("code") makes the IDE open the class as code rather
    ''' than in a component designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="RegistrationSoap", [Namespace]:="http://www.brametrosoftware.com/brametrowebservice/")>  _
    Public Class Registration
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One cached completion delegate per operation. Each stays Nothing until the first Async
        ''' call for its operation creates it, and that same instance is reused for every later
        ''' call.
        ''' </summary>
        Private GetBrameTroRegistrationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RegisterBrameTroEvaluationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RegisterBrameTroOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSupportFilesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateRegistrationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateRegistrationByIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetRegistrationByRegIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True when UseDefaultCredentials was chosen by the caller or the starting URL was not
        ''' local. False while the credentials are on only because the constructor found a local
        ''' URL. Only the Url setter reads it.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The endpoint comes from the application settings, so moving the service needs no
            ' rebuild. The assignment goes through the shadowed Url setter below.
            Me.Url = My.MySettings.Default.LanleVex_BrameTroWebService_Registration
            ' Example: a setting pointing at host localhost on port 8080 takes this branch; the
            ' same host on port 80 does not (see IsLocalFileSystemWebService).
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed UseDefaultCredentials setter, which
                ' also sets the flag to True. The next line therefore has to follow it, marking
                ' the choice as automatic again. Swapping the two lines would leave the flag True,
                ' and the Url setter would then never clear these credentials.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local starting URL the flag is True. That turns off the Url setter's
                ' clearing rule for the life of the proxy, even if the URL is later pointed at
                ' localhost and back.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows only hides the base property. Code holding this proxy through a
        ''' SoapHttpClientProtocol reference calls the base Url directly and skips the credential
        ''' rule below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Clears default credentials only when all three conditions hold: the current URL
                ' is local, the credentials were switched on automatically, and the new URL is not
                ' local. Example: the proxy is built with a localhost:8080 setting, and Url is
                ' then set to another host on port 80; the credentials are switched off. Setting a
                ' different localhost port of 1024 or above keeps them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes MyBase directly instead of the shadowed property so the flag stays
                    ' False. Going through Me.UseDefaultCredentials would mark the choice as
                    ' explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The assignment must come after the test, because the test reads the old value
                ' through MyBase.Url. Because AndAlso short-circuits, the new value is parsed as a
                ' Uri only when the first two conditions hold. Otherwise any string is stored
                ' without being parsed.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property, True or False, counts as explicit. From then on
        ''' the Url setter no longer changes the credentials.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Set after the base value so that the flag reflects a completed assignment.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event GetBrameTroRegistrationCompleted As GetBrameTroRegistrationCompletedEventHandler
        
        '''<remarks/>
        Public Event RegisterBrameTroEvaluationCompleted As RegisterBrameTroEvaluationCompletedEventHandler
        
        '''<remarks/>
        Public Event RegisterBrameTroCompleted As RegisterBrameTroCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSupportFilesCompleted As GetSupportFilesCompletedEventHandler
        
        '''<remarks/>
        Public Event CreateRegistrationCompleted As CreateRegistrationCompletedEventHandler
        
        '''<remarks/>
        Public Event CreateRegistrationByIDCompleted As CreateRegistrationByIDCompletedEventHandler
        
        '''<remarks/>
        Public Event GetRegistrationByRegIDCompleted As GetRegistrationByRegIDCompletedEventHandler
        
        '''<remarks/>
        Public Event GetVersionCompleted As GetVersionCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.brametrosoftware.com/brametrowebservice/GetBrameTroRegistration", RequestNamespace:="http://www.brametrosoftware.com/brametrowebservice/", ResponseNamespace:="http://www.brametrosoftware.com/brametrowebservice/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetBrameTroRegistration(ByVal inRegV As RegistrationVehicle) As RegistrationVehicle
            ' Invoke finds this method's SOAP attributes by the name given, serializes the
            ' arguments, sends the request and blocks until the response is deserialized. Element
            ' 0 of the returned array is the operation's return value. A SOAP fault from the
            ' service surfaces as a SoapException thrown from Invoke rather than as a returned
            ' value.
            Dim results() As Object = Me.Invoke("GetBrameTroRegistration", New Object() {inRegV})
            Return CType(results(0),RegistrationVehicle)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetBrameTroRegistrationAsync(ByVal inRegV As RegistrationVehicle)
            ' Passes Nothing as userState, so UserState in the later event args is Nothing.
            Me.GetBrameTroRegistrationAsync(inRegV, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetBrameTroRegistrationAsync(ByVal inRegV As RegistrationVehicle, ByVal userState As Object)
            ' The delegate is created only on the first call; later calls reuse it.
            If (Me.GetBrameTroRegistrationOperationCompleted Is Nothing) Then
                Me.GetBrameTroRegistrationOperationCompleted = AddressOf Me.OnGetBrameTroRegistrationOperationCompleted
            End If
            ' InvokeAsync returns at once. When the response arrives or the call fails, the cached
            ' delegate is called with an InvokeCompletedEventArgs on the synchronization context
            ' captured when the call started; in a Windows Forms app that is the UI thread.
            ' userState travels with the call and comes back in the event args.
            Me.InvokeAsync("GetBrameTroRegistration", New Object() {inRegV}, Me.GetBrameTroRegistrationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the untyped completion callback into the typed GetBrameTroRegistrationCompleted
        ''' event.
        ''' </summary>
        Private Sub OnGetBrameTroRegistrationOperationCompleted(ByVal arg As Object)
            ' GetBrameTroRegistrationCompletedEvent is the hidden backing field Visual Basic
            ' creates for the event. With no handler attached it is Nothing, and the result,
            ' including any error, is dropped.
            If (Not (Me.GetBrameTroRegistrationCompletedEvent) Is Nothing) Then
                ' The Object argument is the InvokeCompletedEventArgs produced by InvokeAsync for
                ' this operation.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on to the handler unchanged.
                RaiseEvent GetBrameTroRegistrationCompleted(Me, New GetBrameTroRegistrationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.brametrosoftware.com/brametrowebservice/RegisterBrameTroEvaluation", RequestNamespace:="http://www.brametrosoftware.com/brametrowebservice/", ResponseNamespace:="http://www.brametrosoftware.com/brametrowebservice/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterBrameTroEvaluation(ByVal inRegV As RegistrationVehicle) As RegistrationVehicle
            ' Same shape as GetBrameTroRegistration: one RegistrationVehicle in and one back,
            ' under a different SOAP action. The argument is serialized into the request, so any
            ' change the service makes reaches the caller only through the returned instance, not
            ' through inRegV.
            Dim results() As Object = Me.Invoke("RegisterBrameTroEvaluation", New Object() {inRegV})
            Return CType(results(0),RegistrationVehicle)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RegisterBrameTroEvaluationAsync(ByVal inRegV As RegistrationVehicle)
            ' No user state: the event args will carry Nothing.
            Me.RegisterBrameTroEvaluationAsync(inRegV, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RegisterBrameTroEvaluationAsync(ByVal inRegV As RegistrationVehicle, ByVal userState As Object)
            ' Lazily creates the delegate that routes completion to
            ' OnRegisterBrameTroEvaluationOperationCompleted.
            If (Me.RegisterBrameTroEvaluationOperationCompleted Is Nothing) Then
                Me.RegisterBrameTroEvaluationOperationCompleted = AddressOf Me.OnRegisterBrameTroEvaluationOperationCompleted
            End If
            ' The string must equal the name of the blocking function above, because InvokeAsync
            ' uses it to look up the SOAP attributes.
            Me.InvokeAsync("RegisterBrameTroEvaluation", New Object() {inRegV}, Me.RegisterBrameTroEvaluationOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegisterBrameTroEvaluationOperationCompleted(ByVal arg As Object)
            ' No subscriber means the completion is ignored.
            If (Not (Me.RegisterBrameTroEvaluationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterBrameTroEvaluationCompleted(Me, New RegisterBrameTroEvaluationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.brametrosoftware.com/brametrowebservice/RegisterBrameTro", RequestNamespace:="http://www.brametrosoftware.com/brametrowebservice/", ResponseNamespace:="http://www.brametrosoftware.com/brametrowebservice/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterBrameTro(ByVal inRegV As RegistrationVehicle) As RegistrationVehicle
            ' If the response carries no value, CType of Nothing yields Nothing without error.
            ' Callers should test the result before reading oReg or RetMsg.
            Dim results() As Object = Me.Invoke("RegisterBrameTro", New Object() {inRegV})
            Return CType(results(0),RegistrationVehicle)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RegisterBrameTroAsync(ByVal inRegV As RegistrationVehicle)
            ' Forwards with a Nothing user state.
            Me.RegisterBrameTroAsync(inRegV, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RegisterBrameTroAsync(ByVal inRegV As RegistrationVehicle, ByVal userState As Object)
            ' Delegate cached on first use.
            If (Me.RegisterBrameTroOperationCompleted Is Nothing) Then
                Me.RegisterBrameTroOperationCompleted = AddressOf Me.OnRegisterBrameTroOperationCompleted
            End If
            ' Starts the request and returns immediately; the result arrives through
            ' RegisterBrameTroCompleted.
            Me.InvokeAsync("RegisterBrameTro", New Object() {inRegV}, Me.RegisterBrameTroOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegisterBrameTroOperationCompleted(ByVal arg As Object)
            ' Skips raising when nothing is subscribed.
            If (Not (Me.RegisterBrameTroCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The completion data is wrapped in the operation's own args type.
                RaiseEvent RegisterBrameTroCompleted(Me, New RegisterBrameTroCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.brametrosoftware.com/brametrowebservice/GetSupportFiles", RequestNamespace:="http://www.brametrosoftware.com/brametrowebservice/", ResponseNamespace:="http://www.brametrosoftware.com/brametrowebservice/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSupportFiles() As DataVehicle
            ' New Object(-1) {} has an upper bound of -1, that is zero elements, because the
            ' operation takes no parameters. The single result is cast to DataVehicle.
            Dim results() As Object = Me.Invoke("GetSupportFiles", New Object(-1) {})
            Return CType(results(0),DataVehicle)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSupportFilesAsync()
            ' Nothing as user state.
            Me.GetSupportFilesAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSupportFilesAsync(ByVal userState As Object)
            ' Delegate cached on first use, as for the other operations.
            If (Me.GetSupportFilesOperationCompleted Is Nothing) Then
                Me.GetSupportFilesOperationCompleted = AddressOf Me.OnGetSupportFilesOperationCompleted
            End If
            ' Sends the same empty argument array as the blocking form.
            Me.InvokeAsync("GetSupportFiles", New Object(-1) {}, Me.GetSupportFilesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSupportFilesOperationCompleted(ByVal arg As Object)
            ' Ignored when no handler is attached.
            If (Not (Me.GetSupportFilesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the four completion values unchanged.
                RaiseEvent GetSupportFilesCompleted(Me, New GetSupportFilesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.brametrosoftware.com/brametrowebservice/CreateRegistration", RequestNamespace:="http://www.brametrosoftware.com/brametrowebservice/", ResponseNamespace:="http://www.brametrosoftware.com/brametrowebservice/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateRegistration(ByVal email As String, ByVal userName As String) As String
            ' Arguments are sent in the order email, userName. With wrapped parameters each
            ' becomes a child element named after its parameter, so renaming either one changes
            ' the request the service sees. The result is cast to String.
            Dim results() As Object = Me.Invoke("CreateRegistration", New Object() {email, userName})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreateRegistrationAsync(ByVal email As String, ByVal userName As String)
            ' Nothing as user state.
            Me.CreateRegistrationAsync(email, userName, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreateRegistrationAsync(ByVal email As String, ByVal userName As String, ByVal userState As Object)
            ' Delegate cached on first use.
            If (Me.CreateRegistrationOperationCompleted Is Nothing) Then
                Me.CreateRegistrationOperationCompleted = AddressOf Me.OnCreateRegistrationOperationCompleted
            End If
            ' The argument array must keep the same order as the blocking form.
            Me.InvokeAsync("CreateRegistration", New Object() {email, userName}, Me.CreateRegistrationOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateRegistrationOperationCompleted(ByVal arg As Object)
            ' Dropped when no handler is attached.
            If (Not (Me.CreateRegistrationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the four completion values unchanged.
                RaiseEvent CreateRegistrationCompleted(Me, New CreateRegistrationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.brametrosoftware.com/brametrowebservice/CreateRegistrationByID", RequestNamespace:="http://www.brametrosoftware.com/brametrowebservice/", ResponseNamespace:="http://www.brametrosoftware.com/brametrowebservice/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateRegistrationByID(ByVal regID As Integer) As String
            ' The Integer is boxed into the Object array and written as an XML integer. Unlike a
            ' String argument it always has a value, so it is never omitted from the request.
            Dim results() As Object = Me.Invoke("CreateRegistrationByID", New Object() {regID})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreateRegistrationByIDAsync(ByVal regID As Integer)
            ' Nothing as user state.
            Me.CreateRegistrationByIDAsync(regID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreateRegistrationByIDAsync(ByVal regID As Integer, ByVal userState As Object)
            ' Delegate cached on first use.
            If (Me.CreateRegistrationByIDOperationCompleted Is Nothing) Then
                Me.CreateRegistrationByIDOperationCompleted = AddressOf Me.OnCreateRegistrationByIDOperationCompleted
            End If
            ' Starts the call and returns at once.
            Me.InvokeAsync("CreateRegistrationByID", New Object() {regID}, Me.CreateRegistrationByIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateRegistrationByIDOperationCompleted(ByVal arg As Object)
            ' Ignored when no handler is attached.
            If (Not (Me.CreateRegistrationByIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the four completion values unchanged.
                RaiseEvent CreateRegistrationByIDCompleted(Me, New CreateRegistrationByIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.brametrosoftware.com/brametrowebservice/GetRegistrationByRegID", RequestNamespace:="http://www.brametrosoftware.com/brametrowebservice/", ResponseNamespace:="http://www.brametrosoftware.com/brametrowebservice/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRegistrationByRegID(ByVal inRegID As Integer) As RegistrationVehicle
            ' Takes an integer ID and returns a whole RegistrationVehicle, cast from the first
            ' result element.
            Dim results() As Object = Me.Invoke("GetRegistrationByRegID", New Object() {inRegID})
            Return CType(results(0),RegistrationVehicle)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetRegistrationByRegIDAsync(ByVal inRegID As Integer)
            ' Nothing as user state.
            Me.GetRegistrationByRegIDAsync(inRegID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetRegistrationByRegIDAsync(ByVal inRegID As Integer, ByVal userState As Object)
            ' Delegate cached on first use.
            If (Me.GetRegistrationByRegIDOperationCompleted Is Nothing) Then
                Me.GetRegistrationByRegIDOperationCompleted = AddressOf Me.OnGetRegistrationByRegIDOperationCompleted
            End If
            ' Starts the call and returns at once.
            Me.InvokeAsync("GetRegistrationByRegID", New Object() {inRegID}, Me.GetRegistrationByRegIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetRegistrationByRegIDOperationCompleted(ByVal arg As Object)
            ' Ignored when no handler is attached.
            If (Not (Me.GetRegistrationByRegIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the four completion values unchanged.
                RaiseEvent GetRegistrationByRegIDCompleted(Me, New GetRegistrationByRegIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.brametrosoftware.com/brametrowebservice/GetVersion", RequestNamespace:="http://www.brametrosoftware.com/brametrowebservice/", ResponseNamespace:="http://www.brametrosoftware.com/brametrowebservice/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetVersion(ByVal inRegV As RegistrationVehicle) As RegistrationVehicle
            ' Same RegistrationVehicle-in, RegistrationVehicle-out pattern, under the GetVersion
            ' action.
            Dim results() As Object = Me.Invoke("GetVersion", New Object() {inRegV})
            Return CType(results(0),RegistrationVehicle)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetVersionAsync(ByVal inRegV As RegistrationVehicle)
            ' Nothing as user state.
            Me.GetVersionAsync(inRegV, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetVersionAsync(ByVal inRegV As RegistrationVehicle, ByVal userState As Object)
            ' Delegate cached on first use.
            If (Me.GetVersionOperationCompleted Is Nothing) Then
                Me.GetVersionOperationCompleted = AddressOf Me.OnGetVersionOperationCompleted
            End If
            ' Starts the call and returns at once.
            Me.InvokeAsync("GetVersion", New Object() {inRegV}, Me.GetVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVersionOperationCompleted(ByVal arg As Object)
            ' Ignored when no handler is attached.
            If (Not (Me.GetVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the four completion values unchanged.
                RaiseEvent GetVersionCompleted(Me, New GetVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base method, which cancels a pending call started with the same
            ' userState object. That call's Completed event then reports Cancelled as True.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing URL counts as not local, and no Uri is built from it.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri throws UriFormatException for a relative or malformed string. The exception
            ' leaves the caller, so the Url setter then stores nothing.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Every other host or port below 1024 falls through to here.
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.brametrosoftware.com/brametrowebservice/")>  _
    Public Class RegistrationVehicle
        
        ''' <summary>
        ''' RegistrationVehicle is the argument of four operations and the result of five.
        ''' XmlSerializer writes each public property as an element in the service namespace and
        ''' rebuilds instances from responses through the implicit parameterless constructor. This
        ''' field holds the nested RegistrationInfo and is Nothing until set.
        ''' </summary>
        Private oRegField As RegistrationInfo
        
        ''' <summary>
        ''' Ret and RetMsg are stored without any checks or link between them. Each holds whatever
        ''' was last assigned or deserialized.
        ''' </summary>
        Private retMsgField As String
        
        Private retField As Boolean
        
        ''' <summary>
        ''' Integer fields are value types, so an unset AppID or version part is sent as 0 rather
        ''' than left out.
        ''' </summary>
        Private appIDField As Integer
        
        ''' <summary>
        ''' The four Ver_ integers are independent and unchecked; negative values are stored and
        ''' sent as given.
        ''' </summary>
        Private ver_MajorField As Integer
        
        Private ver_MinorField As Integer
        
        Private ver_BuildField As Integer
        
        Private ver_RevisionField As Integer
        
        '''<remarks/>
        Public Property oReg() As RegistrationInfo
            Get
                Return Me.oRegField
            End Get
            Set
                ' Stores the reference, not a copy, so later changes to the same RegistrationInfo
                ' object also show through oReg.
                Me.oRegField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RetMsg() As String
            Get
                Return Me.retMsgField
            End Get
            Set
                ' Nothing stays Nothing; no trimming or defaulting happens here.
                Me.retMsgField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Ret() As Boolean
            Get
                Return Me.retField
            End Get
            Set
                Me.retField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AppID() As Integer
            Get
                Return Me.appIDField
            End Get
            Set
                Me.appIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Ver_Major() As Integer
            Get
                Return Me.ver_MajorField
            End Get
            Set
                Me.ver_MajorField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Ver_Minor() As Integer
            Get
                Return Me.ver_MinorField
            End Get
            Set
                Me.ver_MinorField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Ver_Build() As Integer
            Get
                Return Me.ver_BuildField
            End Get
            Set
                Me.ver_BuildField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Ver_Revision() As Integer
            Get
                Return Me.ver_RevisionField
            End Get
            Set
                Me.ver_RevisionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.brametrosoftware.com/brametrowebservice/")>  _
    Public Class RegistrationInfo
        
        ''' <summary>
        ''' Each field backs the same-named property, which XmlSerializer writes as an element of
        ''' that name. String fields are Nothing until assigned.
        ''' </summary>
        Private registrationIDField As Integer
        
        Private computerNameField As String
        
        ''' <summary>
        ''' MACAddress and CPUID are plain strings; no format is checked or normalized on this side.
        ''' </summary>
        Private mACAddressField As String
        
        Private cPUIDField As String
        
        Private userNameField As String
        
        Private userCompanyField As String
        
        ''' <summary>
        ''' UserEmail and UserPhone are stored exactly as given.
        ''' </summary>
        Private userEmailField As String
        
        Private userPhoneField As String
        
        ''' <summary>
        ''' RegistrationCode is held as an opaque string; nothing here parses or verifies it.
        ''' </summary>
        Private registrationCodeField As String
        
        ''' <summary>
        ''' Date fields default to DateTime.MinValue when never set, and that value is still
        ''' serialized like any other date.
        ''' </summary>
        Private registrationDateField As Date
        
        Private startDateField As Date
        
        ''' <summary>
        ''' Registered and UseCount are likewise always written, as False and 0 when unset.
        ''' </summary>
        Private registeredField As Boolean
        
        Private useCountField As Integer
        
        '''<remarks/>
        Public Property RegistrationID() As Integer
            Get
                Return Me.registrationIDField
            End Get
            Set
                Me.registrationIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ComputerName() As String
            Get
                Return Me.computerNameField
            End Get
            Set
                Me.computerNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MACAddress() As String
            Get
                Return Me.mACAddressField
            End Get
            Set
                Me.mACAddressField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CPUID() As String
            Get
                Return Me.cPUIDField
            End Get
            Set
                Me.cPUIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserCompany() As String
            Get
                Return Me.userCompanyField
            End Get
            Set
                Me.userCompanyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserEmail() As String
            Get
                Return Me.userEmailField
            End Get
            Set
                Me.userEmailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserPhone() As String
            Get
                Return Me.userPhoneField
            End Get
            Set
                Me.userPhoneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RegistrationCode() As String
            Get
                Return Me.registrationCodeField
            End Get
            Set
                Me.registrationCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RegistrationDate() As Date
            Get
                Return Me.registrationDateField
            End Get
            Set
                Me.registrationDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StartDate() As Date
            Get
                Return Me.startDateField
            End Get
            Set
                Me.startDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Registered() As Boolean
            Get
                Return Me.registeredField
            End Get
            Set
                Me.registeredField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UseCount() As Integer
            Get
                Return Me.useCountField
            End Get
            Set
                ' Any integer is accepted, including negative counts; nothing here increments it.
                Me.useCountField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.brametrosoftware.com/brametrowebservice/")>  _
    Public Class FF_SubCategoryInfo
        
        ''' <summary>
        ''' SubCategoryID and CategoryID are separate integers. Nothing in this class ties a
        ''' subcategory to an FF_CategoryInfo with the same CategoryID.
        ''' </summary>
        Private subCategoryIDField As Integer
        
        Private categoryIDField As Integer
        
        Private subCategoryField As String
        
        ''' <summary>
        ''' SubCategoryLink is a plain string and is not parsed as a Uri.
        ''' </summary>
        Private subCategoryLinkField As String
        
        ''' <summary>
        ''' Defaults to DateTime.MinValue when never assigned.
        ''' </summary>
        Private createDateField As Date
        
        '''<remarks/>
        Public Property SubCategoryID() As Integer
            Get
                Return Me.subCategoryIDField
            End Get
            Set
                Me.subCategoryIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CategoryID() As Integer
            Get
                Return Me.categoryIDField
            End Get
            Set
                Me.categoryIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SubCategory() As String
            Get
                Return Me.subCategoryField
            End Get
            Set
                Me.subCategoryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SubCategoryLink() As String
            Get
                Return Me.subCategoryLinkField
            End Get
            Set
                Me.subCategoryLinkField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreateDate() As Date
            Get
                Return Me.createDateField
            End Get
            Set
                Me.createDateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.brametrosoftware.com/brametrowebservice/")>  _
    Public Class FF_CategoryInfo
        
        ''' <summary>
        ''' Same pattern as the other records: an integer key, a text value and a creation date,
        ''' each serialized as an element.
        ''' </summary>
        Private categoryIDField As Integer
        
        Private categoryField As String
        
        ''' <summary>
        ''' Unset dates are still written, as DateTime.MinValue.
        ''' </summary>
        Private createDateField As Date
        
        '''<remarks/>
        Public Property CategoryID() As Integer
            Get
                Return Me.categoryIDField
            End Get
            Set
                Me.categoryIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Category() As String
            Get
                Return Me.categoryField
            End Get
            Set
                Me.categoryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreateDate() As Date
            Get
                Return Me.createDateField
            End Get
            Set
                Me.createDateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.brametrosoftware.com/brametrowebservice/")>  _
    Public Class FF_CityInfo
        
        ''' <summary>
        ''' StateID is a bare integer with no reference to any state record here.
        ''' </summary>
        Private cityIDField As Integer
        
        Private stateIDField As Integer
        
        Private cityField As String
        
        ''' <summary>
        ''' CityLink is stored as given, without URI parsing.
        ''' </summary>
        Private cityLinkField As String
        
        ''' <summary>
        ''' A Boolean field, so it is always serialized, as False when unset.
        ''' </summary>
        Private splitCityField As Boolean
        
        Private createDateField As Date
        
        '''<remarks/>
        Public Property CityID() As Integer
            Get
                Return Me.cityIDField
            End Get
            Set
                Me.cityIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StateID() As Integer
            Get
                Return Me.stateIDField
            End Get
            Set
                Me.stateIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CityLink() As String
            Get
                Return Me.cityLinkField
            End Get
            Set
                Me.cityLinkField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SplitCity() As Boolean
            Get
                Return Me.splitCityField
            End Get
            Set
                Me.splitCityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreateDate() As Date
            Get
                Return Me.createDateField
            End Get
            Set
                ' Assignment stores the Date value as given, with no time-zone or kind conversion.
                Me.createDateField = value
            End Set
        End Property
    End Class
End Namespace
