' Wraps a SOAP web service as a client proxy that sends requests for creating and updating Cubee
' items, adding and updating blogs, mapping between user or group UINs and names, checking group
' membership and creating communities. Each operation has three paths: a blocking method that
' calls Invoke and casts the first result, an Async overload that only forwards a Nothing
' userState, and a full Async overload that calls InvokeAsync with a lazily created callback. That
' callback raises the matching Completed event on the thread the base class posts to. The
' constructor, the shadowed Url and UseDefaultCredentials properties, and
' IsLocalFileSystemWebService all share one flag. Together they decide whether Windows default
' credentials stay switched on when the endpoint moves away from a localhost address.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace CB.com.zaltelix.ingridaccount
    
    ''' <summary>
    ''' The binding name and namespace in these attributes, together with each method's SOAP action,
    ''' are what the base class writes into every request. They must match the service's
    ''' description, or the server will not recognise the operations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="MaintainCubeeSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class MaintainCubee
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each of these callback fields starts as Nothing and is filled on the first asynchronous
        ''' call to its operation. Later calls reuse the same delegate instead of building a new one
        ''' each time.
        ''' </summary>
        Private CreateCubeeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateCubee1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateCubeeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddBlogOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateBlogOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUserUINForEmailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUserUINForZnameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetZNameForUserUINOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetGroupNameForGroupUINOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetGroupUINForGNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckUserIsInGroupOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateCommunityOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is True once a caller has chosen the credential setting, either through the
        ''' shadowed UseDefaultCredentials setter or because the constructor found a non-local URL.
        ''' While it is False, moving Url off localhost quietly turns default credentials back off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Runs in a fixed order: read the configured URL first, then decide on credentials,
        ''' because that decision depends on whether the URL points at this machine.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' This assignment goes through the shadowed Url setter below, so its credential check
            ' runs against whatever URL the base class held before.
            Me.Url = Global.My.MySettings.Default.CB_com_zaltelix_ingridaccount_MaintainCubee
            ' Worked example: a configured URL of localhost on port 8080 counts as local, so
            ' default credentials are enabled. A URL on localhost port 80 fails the port test and
            ' lands in the Else branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must come after the line above: the shadowed UseDefaultCredentials setter
                ' has just set the flag to True, and this resets it so the credential choice still
                ' counts as automatic rather than made by a caller.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the credential setting is frozen as if a caller had
                ' chosen it, so later Url changes never alter it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the endpoint can also undo credentials that were
        ''' switched on only because the old endpoint was local.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the old URL was local, credentials were never
                ' set by a caller, and the new URL is not local. Example: moving from localhost
                ' port 8080 to a remote host clears default credentials. Moving between two local
                ' ports leaves them as they are.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly, so the explicit-choice flag stays
                    ' False. A later move back to localhost will not switch credentials on again,
                    ' because only the constructor does that.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any assignment made through this class marks the
        ''' credential choice as explicit.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once this is True, the Url setter never changes credentials again for this
                ' instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each event is raised only from its matching private completion handler, after the
        ''' operation's Async method finishes. Subscribers get the sender and an event-args object
        ''' built from the call's results, error, cancellation flag and userState.
        ''' </summary>
        Public Event CreateCubeeCompleted As CreateCubeeCompletedEventHandler
        
        Public Event CreateCubee1Completed As CreateCubee1CompletedEventHandler
        
        Public Event UpdateCubeeCompleted As UpdateCubeeCompletedEventHandler
        
        Public Event AddBlogCompleted As AddBlogCompletedEventHandler
        
        Public Event UpdateBlogCompleted As UpdateBlogCompletedEventHandler
        
        Public Event GetUserUINForEmailCompleted As GetUserUINForEmailCompletedEventHandler
        
        Public Event GetUserUINForZnameCompleted As GetUserUINForZnameCompletedEventHandler
        
        Public Event GetZNameForUserUINCompleted As GetZNameForUserUINCompletedEventHandler
        
        Public Event GetGroupNameForGroupUINCompleted As GetGroupNameForGroupUINCompletedEventHandler
        
        Public Event GetGroupUINForGNameCompleted As GetGroupUINForGNameCompletedEventHandler
        
        Public Event CheckUserIsInGroupCompleted As CheckUserIsInGroupCompletedEventHandler
        
        Public Event CreateCommunityCompleted As CreateCommunityCompletedEventHandler
        
        ''' <summary>
        ''' The SOAP action and the wrapped, literal style fix how the eleven arguments are
        ''' serialised as child elements of one request element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateCubee", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateCubee(ByVal UserNames As Object, ByVal FromUserUIN As Object, ByVal WallUserUIN As Object, ByVal Content As Object, ByVal MessageType As Object, ByVal Header As Object, ByVal Category As Object, ByVal StreamId As Object, ByVal ReminderDate As Object, ByVal ReminderFlag As Object, ByVal Preview As Object) As String
            ' Invoke blocks until the response arrives and sends the array elements positionally.
            ' Their order must match the parameter order the service declares, and a SOAP fault
            ' from the server surfaces here as an exception.
            Dim results() As Object = Me.Invoke("CreateCubee", New Object() {UserNames, FromUserUIN, WallUserUIN, Content, MessageType, Header, Category, StreamId, ReminderDate, ReminderFlag, Preview})
            ' Only the first element of the results array is used. Because Option Strict is Off,
            ' this cast is checked at run time rather than at compile time.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' A convenience overload that passes Nothing as userState, so the completion cannot be
        ''' told apart from other calls by state and cannot be targeted by CancelAsync.
        ''' </summary>
        Public Overloads Sub CreateCubeeAsync(ByVal UserNames As Object, ByVal FromUserUIN As Object, ByVal WallUserUIN As Object, ByVal Content As Object, ByVal MessageType As Object, ByVal Header As Object, ByVal Category As Object, ByVal StreamId As Object, ByVal ReminderDate As Object, ByVal ReminderFlag As Object, ByVal Preview As Object)
            Me.CreateCubeeAsync(UserNames, FromUserUIN, WallUserUIN, Content, MessageType, Header, Category, StreamId, ReminderDate, ReminderFlag, Preview, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the request without blocking. The result arrives later through
        ''' CreateCubeeCompleted, not through a return value.
        ''' </summary>
        Public Overloads Sub CreateCubeeAsync(ByVal UserNames As Object, ByVal FromUserUIN As Object, ByVal WallUserUIN As Object, ByVal Content As Object, ByVal MessageType As Object, ByVal Header As Object, ByVal Category As Object, ByVal StreamId As Object, ByVal ReminderDate As Object, ByVal ReminderFlag As Object, ByVal Preview As Object, ByVal userState As Object)
            ' The callback delegate is created once and cached in its field, so repeated calls
            ' share it.
            If (Me.CreateCubeeOperationCompleted Is Nothing) Then
                Me.CreateCubeeOperationCompleted = AddressOf Me.OnCreateCubeeOperationCompleted
            End If
            ' userState travels with the call and comes back in the event args. The base class
            ' expects distinct userState values for calls that are pending at the same time.
            Me.InvokeAsync("CreateCubee", New Object() {UserNames, FromUserUIN, WallUserUIN, Content, MessageType, Header, Category, StreamId, ReminderDate, ReminderFlag, Preview}, Me.CreateCubeeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base class's completion object, passed as Object, and converts it into this
        ''' operation's own event args.
        ''' </summary>
        Private Sub OnCreateCubeeOperationCompleted(ByVal arg As Object)
            ' In Visual Basic this reads the event's hidden backing delegate. When nobody has
            ' subscribed, the completion is dropped without building any event args.
            If (Not (Me.CreateCubeeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied over unchanged. When Error is
                ' set, the event args are still raised, so subscribers must check it before using
                ' the result.
                RaiseEvent CreateCubeeCompleted(Me, New CreateCubeeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This overload shares the name CreateCubee in code, but its MessageName of CreateCubee1
        ''' is the name Invoke uses to find it. On the wire it is sent as
        ''' CreateCubeeWithTagsAndRatings, and its result is read from the
        ''' CreateCubeeWithTagsAndRatingsResult element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateCubeeWithTagsAndRatings", RequestElementName:="CreateCubeeWithTagsAndRatings", RequestNamespace:="http://tempuri.org/", ResponseElementName:="CreateCubeeWithTagsAndRatingsResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        <System.Web.Services.WebMethodAttribute(MessageName:="CreateCubee1")>  _
        Public Function CreateCubee(ByVal UserNames As Object, ByVal FromUserUIN As Object, ByVal WallUserUIN As Object, ByVal Content As Object, ByVal MessageType As Object, ByVal Header As Object, ByVal Category As Object, ByVal StreamId As Object, ByVal ReminderDate As Object, ByVal ReminderFlag As Object, ByVal Preview As Object, ByVal Tags As Object, ByVal Rating As Object) As <System.Xml.Serialization.XmlElementAttribute("CreateCubeeWithTagsAndRatingsResult")> String
            ' The string passed to Invoke must be CreateCubee1, the MessageName, and not the
            ' shared code name. Otherwise the call would be matched to the eleven-argument
            ' overload.
            Dim results() As Object = Me.Invoke("CreateCubee1", New Object() {UserNames, FromUserUIN, WallUserUIN, Content, MessageType, Header, Category, StreamId, ReminderDate, ReminderFlag, Preview, Tags, Rating})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CreateCubee1Async(ByVal UserNames As Object, ByVal FromUserUIN As Object, ByVal WallUserUIN As Object, ByVal Content As Object, ByVal MessageType As Object, ByVal Header As Object, ByVal Category As Object, ByVal StreamId As Object, ByVal ReminderDate As Object, ByVal ReminderFlag As Object, ByVal Preview As Object, ByVal Tags As Object, ByVal Rating As Object)
            Me.CreateCubee1Async(UserNames, FromUserUIN, WallUserUIN, Content, MessageType, Header, Category, StreamId, ReminderDate, ReminderFlag, Preview, Tags, Rating, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same pattern as the first CreateCubee, with Tags and Rating added after Preview. Its
        ''' completion is reported through CreateCubee1Completed.
        ''' </summary>
        Public Overloads Sub CreateCubee1Async(ByVal UserNames As Object, ByVal FromUserUIN As Object, ByVal WallUserUIN As Object, ByVal Content As Object, ByVal MessageType As Object, ByVal Header As Object, ByVal Category As Object, ByVal StreamId As Object, ByVal ReminderDate As Object, ByVal ReminderFlag As Object, ByVal Preview As Object, ByVal Tags As Object, ByVal Rating As Object, ByVal userState As Object)
            If (Me.CreateCubee1OperationCompleted Is Nothing) Then
                Me.CreateCubee1OperationCompleted = AddressOf Me.OnCreateCubee1OperationCompleted
            End If
            ' Uses the same MessageName key as the blocking overload so that both reach the same
            ' wire operation.
            Me.InvokeAsync("CreateCubee1", New Object() {UserNames, FromUserUIN, WallUserUIN, Content, MessageType, Header, Category, StreamId, ReminderDate, ReminderFlag, Preview, Tags, Rating}, Me.CreateCubee1OperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateCubee1OperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateCubee1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateCubee1Completed(Me, New CreateCubee1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes every field as Object, as the CreateCubee methods do, and returns the service's
        ''' first result cast to String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateCubee", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateCubee(ByVal CubeeId As Object, ByVal Content As Object, ByVal Header As Object, ByVal Category As Object, ByVal ReminderDate As Object, ByVal ReminderFlag As Object, ByVal Tags As Object, ByVal Rating As Object) As String
            Dim results() As Object = Me.Invoke("UpdateCubee", New Object() {CubeeId, Content, Header, Category, ReminderDate, ReminderFlag, Tags, Rating})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub UpdateCubeeAsync(ByVal CubeeId As Object, ByVal Content As Object, ByVal Header As Object, ByVal Category As Object, ByVal ReminderDate As Object, ByVal ReminderFlag As Object, ByVal Tags As Object, ByVal Rating As Object)
            Me.UpdateCubeeAsync(CubeeId, Content, Header, Category, ReminderDate, ReminderFlag, Tags, Rating, Nothing)
        End Sub
        
        Public Overloads Sub UpdateCubeeAsync(ByVal CubeeId As Object, ByVal Content As Object, ByVal Header As Object, ByVal Category As Object, ByVal ReminderDate As Object, ByVal ReminderFlag As Object, ByVal Tags As Object, ByVal Rating As Object, ByVal userState As Object)
            If (Me.UpdateCubeeOperationCompleted Is Nothing) Then
                Me.UpdateCubeeOperationCompleted = AddressOf Me.OnUpdateCubeeOperationCompleted
            End If
            Me.InvokeAsync("UpdateCubee", New Object() {CubeeId, Content, Header, Category, ReminderDate, ReminderFlag, Tags, Rating}, Me.UpdateCubeeOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateCubeeOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateCubeeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateCubeeCompleted(Me, New UpdateCubeeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the Cubee methods, every parameter is typed as String. The six values are sent in
        ''' declared order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/AddBlog", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddBlog(ByVal StreamType As String, ByVal Category As String, ByVal Heading As String, ByVal FromUserUIN As String, ByVal ToUserUIN As String, ByVal BlogthemeID As String) As String
            Dim results() As Object = Me.Invoke("AddBlog", New Object() {StreamType, Category, Heading, FromUserUIN, ToUserUIN, BlogthemeID})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub AddBlogAsync(ByVal StreamType As String, ByVal Category As String, ByVal Heading As String, ByVal FromUserUIN As String, ByVal ToUserUIN As String, ByVal BlogthemeID As String)
            Me.AddBlogAsync(StreamType, Category, Heading, FromUserUIN, ToUserUIN, BlogthemeID, Nothing)
        End Sub
        
        Public Overloads Sub AddBlogAsync(ByVal StreamType As String, ByVal Category As String, ByVal Heading As String, ByVal FromUserUIN As String, ByVal ToUserUIN As String, ByVal BlogthemeID As String, ByVal userState As Object)
            If (Me.AddBlogOperationCompleted Is Nothing) Then
                Me.AddBlogOperationCompleted = AddressOf Me.OnAddBlogOperationCompleted
            End If
            Me.InvokeAsync("AddBlog", New Object() {StreamType, Category, Heading, FromUserUIN, ToUserUIN, BlogthemeID}, Me.AddBlogOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddBlogOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddBlogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddBlogCompleted(Me, New AddBlogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A one-way-result operation: the service returns no value, so the blocking form is a Sub.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateBlog", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateBlog(ByVal streamId As String, ByVal category As String, ByVal Heading As String, ByVal BlogThemeID As String)
            ' The results array is discarded. Only success, or an exception from a fault, tells
            ' the caller the outcome.
            Me.Invoke("UpdateBlog", New Object() {streamId, category, Heading, BlogThemeID})
        End Sub
        
        Public Overloads Sub UpdateBlogAsync(ByVal streamId As String, ByVal category As String, ByVal Heading As String, ByVal BlogThemeID As String)
            Me.UpdateBlogAsync(streamId, category, Heading, BlogThemeID, Nothing)
        End Sub
        
        Public Overloads Sub UpdateBlogAsync(ByVal streamId As String, ByVal category As String, ByVal Heading As String, ByVal BlogThemeID As String, ByVal userState As Object)
            If (Me.UpdateBlogOperationCompleted Is Nothing) Then
                Me.UpdateBlogOperationCompleted = AddressOf Me.OnUpdateBlogOperationCompleted
            End If
            Me.InvokeAsync("UpdateBlog", New Object() {streamId, category, Heading, BlogThemeID}, Me.UpdateBlogOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' With no result to carry, the completion is raised with the plain
        ''' AsyncCompletedEventArgs, holding only the error, cancellation flag and userState.
        ''' </summary>
        Private Sub OnUpdateBlogOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateBlogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateBlogCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one email string and returns the service's string answer. This proxy does not
        ''' check or interpret that answer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetUserUINForEmail", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUserUINForEmail(ByVal email As String) As String
            Dim results() As Object = Me.Invoke("GetUserUINForEmail", New Object() {email})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetUserUINForEmailAsync(ByVal email As String)
            Me.GetUserUINForEmailAsync(email, Nothing)
        End Sub
        
        Public Overloads Sub GetUserUINForEmailAsync(ByVal email As String, ByVal userState As Object)
            If (Me.GetUserUINForEmailOperationCompleted Is Nothing) Then
                Me.GetUserUINForEmailOperationCompleted = AddressOf Me.OnGetUserUINForEmailOperationCompleted
            End If
            Me.InvokeAsync("GetUserUINForEmail", New Object() {email}, Me.GetUserUINForEmailOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUserUINForEmailOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUserUINForEmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUserUINForEmailCompleted(Me, New GetUserUINForEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Looks up a UIN by ZName. GetZNameForUserUIN below performs the reverse mapping through a
        ''' separate service operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetUserUINForZname", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUserUINForZname(ByVal ZName As String) As String
            Dim results() As Object = Me.Invoke("GetUserUINForZname", New Object() {ZName})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetUserUINForZnameAsync(ByVal ZName As String)
            Me.GetUserUINForZnameAsync(ZName, Nothing)
        End Sub
        
        Public Overloads Sub GetUserUINForZnameAsync(ByVal ZName As String, ByVal userState As Object)
            If (Me.GetUserUINForZnameOperationCompleted Is Nothing) Then
                Me.GetUserUINForZnameOperationCompleted = AddressOf Me.OnGetUserUINForZnameOperationCompleted
            End If
            Me.InvokeAsync("GetUserUINForZname", New Object() {ZName}, Me.GetUserUINForZnameOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUserUINForZnameOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUserUINForZnameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUserUINForZnameCompleted(Me, New GetUserUINForZnameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a UserUIN string and returns the service's string result without changing it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetZNameForUserUIN", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetZNameForUserUIN(ByVal UserUIN As String) As String
            Dim results() As Object = Me.Invoke("GetZNameForUserUIN", New Object() {UserUIN})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetZNameForUserUINAsync(ByVal UserUIN As String)
            Me.GetZNameForUserUINAsync(UserUIN, Nothing)
        End Sub
        
        Public Overloads Sub GetZNameForUserUINAsync(ByVal UserUIN As String, ByVal userState As Object)
            If (Me.GetZNameForUserUINOperationCompleted Is Nothing) Then
                Me.GetZNameForUserUINOperationCompleted = AddressOf Me.OnGetZNameForUserUINOperationCompleted
            End If
            Me.InvokeAsync("GetZNameForUserUIN", New Object() {UserUIN}, Me.GetZNameForUserUINOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetZNameForUserUINOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetZNameForUserUINCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetZNameForUserUINCompleted(Me, New GetZNameForUserUINCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Maps a group UIN to a group name. GetGroupUINForGName performs the reverse lookup.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetGroupNameForGroupUIN", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetGroupNameForGroupUIN(ByVal groupUIN As String) As String
            Dim results() As Object = Me.Invoke("GetGroupNameForGroupUIN", New Object() {groupUIN})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetGroupNameForGroupUINAsync(ByVal groupUIN As String)
            Me.GetGroupNameForGroupUINAsync(groupUIN, Nothing)
        End Sub
        
        Public Overloads Sub GetGroupNameForGroupUINAsync(ByVal groupUIN As String, ByVal userState As Object)
            If (Me.GetGroupNameForGroupUINOperationCompleted Is Nothing) Then
                Me.GetGroupNameForGroupUINOperationCompleted = AddressOf Me.OnGetGroupNameForGroupUINOperationCompleted
            End If
            Me.InvokeAsync("GetGroupNameForGroupUIN", New Object() {groupUIN}, Me.GetGroupNameForGroupUINOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetGroupNameForGroupUINOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetGroupNameForGroupUINCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetGroupNameForGroupUINCompleted(Me, New GetGroupNameForGroupUINCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the group name as the single wrapped argument and returns the first result as a
        ''' string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetGroupUINForGName", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetGroupUINForGName(ByVal GroupName As String) As String
            Dim results() As Object = Me.Invoke("GetGroupUINForGName", New Object() {GroupName})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetGroupUINForGNameAsync(ByVal GroupName As String)
            Me.GetGroupUINForGNameAsync(GroupName, Nothing)
        End Sub
        
        Public Overloads Sub GetGroupUINForGNameAsync(ByVal GroupName As String, ByVal userState As Object)
            If (Me.GetGroupUINForGNameOperationCompleted Is Nothing) Then
                Me.GetGroupUINForGNameOperationCompleted = AddressOf Me.OnGetGroupUINForGNameOperationCompleted
            End If
            Me.InvokeAsync("GetGroupUINForGName", New Object() {GroupName}, Me.GetGroupUINForGNameOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetGroupUINForGNameOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetGroupUINForGNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetGroupUINForGNameCompleted(Me, New GetGroupUINForGNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the lookups above, this operation returns a Boolean. It sends the ZName first and
        ''' the GroupName second, and that order must match the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CheckUserIsInGroup", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckUserIsInGroup(ByVal ZName As String, ByVal GroupName As String) As Boolean
            Dim results() As Object = Me.Invoke("CheckUserIsInGroup", New Object() {ZName, GroupName})
            ' Under Option Strict Off, this cast relies on run-time conversion of whatever the
            ' deserialiser placed in the first result slot.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub CheckUserIsInGroupAsync(ByVal ZName As String, ByVal GroupName As String)
            Me.CheckUserIsInGroupAsync(ZName, GroupName, Nothing)
        End Sub
        
        Public Overloads Sub CheckUserIsInGroupAsync(ByVal ZName As String, ByVal GroupName As String, ByVal userState As Object)
            If (Me.CheckUserIsInGroupOperationCompleted Is Nothing) Then
                Me.CheckUserIsInGroupOperationCompleted = AddressOf Me.OnCheckUserIsInGroupOperationCompleted
            End If
            Me.InvokeAsync("CheckUserIsInGroup", New Object() {ZName, GroupName}, Me.CheckUserIsInGroupOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckUserIsInGroupOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckUserIsInGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckUserIsInGroupCompleted(Me, New CheckUserIsInGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends five string fields and returns an Integer. The meaning of that number is left to
        ''' the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateCommunity", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateCommunity(ByVal UserUIN As String, ByVal CommunityName As String, ByVal CommunityLogo As String, ByVal Desc As String, ByVal Category As String) As Integer
            Dim results() As Object = Me.Invoke("CreateCommunity", New Object() {UserUIN, CommunityName, CommunityLogo, Desc, Category})
            ' A CType of Nothing to Integer yields 0 in Visual Basic, so a missing result would
            ' read as 0 rather than raising an error.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub CreateCommunityAsync(ByVal UserUIN As String, ByVal CommunityName As String, ByVal CommunityLogo As String, ByVal Desc As String, ByVal Category As String)
            Me.CreateCommunityAsync(UserUIN, CommunityName, CommunityLogo, Desc, Category, Nothing)
        End Sub
        
        Public Overloads Sub CreateCommunityAsync(ByVal UserUIN As String, ByVal CommunityName As String, ByVal CommunityLogo As String, ByVal Desc As String, ByVal Category As String, ByVal userState As Object)
            If (Me.CreateCommunityOperationCompleted Is Nothing) Then
                Me.CreateCommunityOperationCompleted = AddressOf Me.OnCreateCommunityOperationCompleted
            End If
            Me.InvokeAsync("CreateCommunity", New Object() {UserUIN, CommunityName, CommunityLogo, Desc, Category}, Me.CreateCommunityOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateCommunityOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateCommunityCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateCommunityCompleted(Me, New CreateCommunityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels the pending call registered under this
        ''' userState. Calls started through the short Async overloads were registered with Nothing.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats a URL as local only when its host is localhost, compared case-insensitively, and
        ''' its port is 1024 or higher. The constructor and the Url setter both rely on this test.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal serviceUrl As String) As Boolean
            ' A Nothing URL returns False before the Uri constructor runs. The second test is a
            ' reference comparison with String.Empty, not a length check.
            If ((serviceUrl Is Nothing)  _
                        OrElse (serviceUrl Is String.Empty)) Then
                Return false
            End If
            ' System.Uri throws for a relative or malformed string, so an invalid configured URL
            ' fails here, inside the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(serviceUrl)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
