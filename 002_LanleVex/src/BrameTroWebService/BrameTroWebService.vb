' Holds the data and callback types for the asynchronous calls of a SOAP web service client.
' FF_StateInfo, FF_CountryInfo and DataVehicle are plain property bags that XmlSerializer fills
' from, and writes to, the XML namespace set on each class; DataVehicle carries a status flag and
' message next to arrays of lookup records. Each *CompletedEventArgs class wraps the raw results
' array of one finished call together with the error, cancellation flag and user state. Its Result
' property throws before handing back the typed first element, so a handler has to check Error and
' Cancelled before reading Result.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace BrameTroWebService
    
    ''' <summary>
    ''' SerializableAttribute lets binary serialization copy the private fields, while
    ''' XmlTypeAttribute sets the XML namespace that XmlSerializer uses for this type's elements.
    ''' XmlSerializer maps each public read/write property to an element of the same name, so
    ''' renaming a property here changes what is expected on the wire.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.brametrosoftware.com/brametrowebservice/")>  _
    Public Class FF_StateInfo
        
        ''' <summary>
        ''' When XmlSerializer reads a response that lacks this element, the field keeps its default
        ''' of 0; the same holds for the other value-type fields, which fall back to False or
        ''' Date.MinValue.
        ''' </summary>
        Private stateIDField As Integer
        
        ''' <summary>
        ''' Nothing in this class checks that this key matches any FF_CountryInfo record; a state
        ''' and its country are linked only by callers comparing the numbers.
        ''' </summary>
        Private countryIDField As Integer
        
        ''' <summary>
        ''' Reference field that stays Nothing when the element is missing, so callers have to test
        ''' for Nothing before using string methods on it.
        ''' </summary>
        Private stateField As String
        
        ''' <summary>
        ''' Stored and returned exactly as received, with no format check on the text.
        ''' </summary>
        Private stateLinkField As String
        
        ''' <summary>
        ''' Plain flag: nothing in this file reads it or acts on it, so any meaning comes from the
        ''' code that consumes it.
        ''' </summary>
        Private noCityField As Boolean
        
        ''' <summary>
        ''' A Date with no time zone handling of its own; whatever kind the XmlSerializer assigns
        ''' while reading is kept as it is.
        ''' </summary>
        Private createDateField As Date
        
        ''' <summary>
        ''' Each accessor reads or writes its backing field directly, without validation or change
        ''' notification, so any integer, including 0 or a negative value, is accepted.
        ''' </summary>
        Public Property StateID() As Integer
            Get
                Return Me.stateIDField
            End Get
            Set
                Me.stateIDField = value
            End Set
        End Property
        
        Public Property CountryID() As Integer
            Get
                Return Me.countryIDField
            End Get
            Set
                Me.countryIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The setter accepts Nothing and empty text alike; the getter then returns that same value
        ''' unchanged.
        ''' </summary>
        Public Property State() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
        
        Public Property StateLink() As String
            Get
                Return Me.stateLinkField
            End Get
            Set
                Me.stateLinkField = value
            End Set
        End Property
        
        Public Property NoCity() As Boolean
            Get
                Return Me.noCityField
            End Get
            Set
                Me.noCityField = value
            End Set
        End Property
        
        Public Property CreateDate() As Date
            Get
                Return Me.createDateField
            End Get
            Set
                Me.createDateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same serialization setup as FF_StateInfo: a country record with a numeric key, a name and a
    ''' creation date, all exchanged through public properties.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.brametrosoftware.com/brametrowebservice/")>  _
    Public Class FF_CountryInfo
        
        ''' <summary>
        ''' Defaults to 0 when the element is absent, which cannot be told apart from a real key of
        ''' 0.
        ''' </summary>
        Private countryIDField As Integer
        
        Private countryField As String
        
        Private createDateField As Date
        
        Public Property CountryID() As Integer
            Get
                Return Me.countryIDField
            End Get
            Set
                Me.countryIDField = value
            End Set
        End Property
        
        Public Property Country() As String
            Get
                Return Me.countryField
            End Get
            Set
                Me.countryField = value
            End Set
        End Property
        
        Public Property CreateDate() As Date
            Get
                Return Me.createDateField
            End Get
            Set
                Me.createDateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response envelope: Ret and RetMsg report the outcome, while the arrays carry zero or more
    ''' lookup records of each kind. Any array that the response omits stays Nothing rather than
    ''' becoming empty, so loops over them need a Nothing check first.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.brametrosoftware.com/brametrowebservice/")>  _
    Public Class DataVehicle
        
        ''' <summary>
        ''' Round-tripped like the other fields; nothing in this file reads or checks it.
        ''' </summary>
        Private appIDField As Integer
        
        ''' <summary>
        ''' Free text that goes with Ret; it may be Nothing even when Ret is False.
        ''' </summary>
        Private retMsgField As String
        
        ''' <summary>
        ''' Defaults to False, so a response that leaves out this element reads the same as one
        ''' reporting failure.
        ''' </summary>
        Private retField As Boolean
        
        ''' <summary>
        ''' The array properties below return and store the same array reference, so changing an
        ''' element through a caller's reference also changes what this object holds.
        ''' </summary>
        Private countriesField() As FF_CountryInfo
        
        Private statesField() As FF_StateInfo
        
        ''' <summary>
        ''' Element type FF_CityInfo is handled the same way as the country and state arrays.
        ''' </summary>
        Private citiesField() As FF_CityInfo
        
        Private categoriesField() As FF_CategoryInfo
        
        Private subCategoriesField() As FF_SubCategoryInfo
        
        Public Property AppID() As Integer
            Get
                Return Me.appIDField
            End Get
            Set
                Me.appIDField = value
            End Set
        End Property
        
        Public Property RetMsg() As String
            Get
                Return Me.retMsgField
            End Get
            Set
                Me.retMsgField = value
            End Set
        End Property
        
        Public Property Ret() As Boolean
            Get
                Return Me.retField
            End Get
            Set
                Me.retField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer writes an array property as a wrapper element with one child per item and
        ''' skips the wrapper when the array is Nothing.
        ''' </summary>
        Public Property Countries() As FF_CountryInfo()
            Get
                Return Me.countriesField
            End Get
            Set
                Me.countriesField = value
            End Set
        End Property
        
        Public Property States() As FF_StateInfo()
            Get
                Return Me.statesField
            End Get
            Set
                Me.statesField = value
            End Set
        End Property
        
        Public Property Cities() As FF_CityInfo()
            Get
                Return Me.citiesField
            End Get
            Set
                Me.citiesField = value
            End Set
        End Property
        
        Public Property Categories() As FF_CategoryInfo()
            Get
                Return Me.categoriesField
            End Get
            Set
                Me.categoriesField = value
            End Set
        End Property
        
        Public Property SubCategories() As FF_SubCategoryInfo()
            Get
                Return Me.subCategoriesField
            End Get
            Set
                Me.subCategoriesField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Result data for one asynchronous call, built by the client and passed to the matching
    ''' completion handler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RegisterBrameTroEvaluationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw values from the finished call; only index 0 is ever read, by Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to this assembly. The base constructor stores exception,
        ''' cancelled and userState, which handlers read back as Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' RaiseExceptionIfNecessary throws a TargetInvocationException wrapping Error when the
        ''' call failed, or an InvalidOperationException when it was cancelled, so Result is safe to
        ''' read only after both have been ruled out.
        ''' </summary>
        Public ReadOnly Property Result() As RegistrationVehicle
            Get
                Me.RaiseExceptionIfNecessary
                ' CType succeeds only when results(0) really is a RegistrationVehicle or Nothing;
                ' any other type raises InvalidCastException here.
                Return CType(Me.results(0),RegistrationVehicle)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RegisterBrameTroCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Same pattern as RegisterBrameTroEvaluationCompletedEventArgs: the check runs first, and
        ''' only then is the first result cast.
        ''' </summary>
        Public ReadOnly Property Result() As RegistrationVehicle
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RegistrationVehicle)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSupportFilesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Hands back the DataVehicle envelope; its own Ret flag still has to be checked, because a
        ''' call can complete without an error while still reporting failure inside the envelope.
        ''' </summary>
        Public ReadOnly Property Result() As DataVehicle
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),DataVehicle)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateRegistrationByIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Unlike the other classes, this result is a string converted with CStr rather than cast
        ''' with CType.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CStr(Me.results(0))
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetRegistrationByRegIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Same guard-then-cast steps; a failed or cancelled call throws here instead of returning
        ''' Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As RegistrationVehicle
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RegistrationVehicle)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Same guard-then-cast steps, returning a RegistrationVehicle.
        ''' </summary>
        Public ReadOnly Property Result() As RegistrationVehicle
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RegistrationVehicle)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetBrameTroRegistrationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Same guard-then-cast steps, returning a RegistrationVehicle.
        ''' </summary>
        Public ReadOnly Property Result() As RegistrationVehicle
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RegistrationVehicle)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateRegistrationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' String result produced the same way as in CreateRegistrationByIDCompletedEventArgs,
        ''' after the same error and cancellation check.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CStr(Me.results(0))
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetBrameTroRegistrationCompletedEventHandler(ByVal sender As Object, ByVal e As GetBrameTroRegistrationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub RegisterBrameTroEvaluationCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterBrameTroEvaluationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub RegisterBrameTroCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterBrameTroCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetSupportFilesCompletedEventHandler(ByVal sender As Object, ByVal e As GetSupportFilesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub CreateRegistrationCompletedEventHandler(ByVal sender As Object, ByVal e As CreateRegistrationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub CreateRegistrationByIDCompletedEventHandler(ByVal sender As Object, ByVal e As CreateRegistrationByIDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetRegistrationByRegIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetRegistrationByRegIDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetVersionCompletedEventHandler(ByVal sender As Object, ByVal e As GetVersionCompletedEventArgs)
    
End Namespace
