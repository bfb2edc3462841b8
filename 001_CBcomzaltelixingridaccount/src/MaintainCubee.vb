' Client proxy for a SOAP web service over HTTP, with a blocking form and an event-based form of
' each remote operation: posting and updating cubees and blogs, mapping user and group identifiers
' to names and back, checking group membership, and creating communities. Each blocking method
' packs its arguments, in declared order, into an object array, passes it to the inherited Invoke,
' and casts the first element of the reply. Each async method creates its completion delegate
' once, stores it in a private field, and starts InvokeAsync. That delegate later wraps the
' completion data in event args and raises the matching Completed event. The Url and
' UseDefaultCredentials properties share one flag, so credentials that were switched on
' automatically for a local endpoint are dropped when the proxy is pointed at a non-local one.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' Binds the class to the SOAP binding named MaintainCubeeSoap. The namespace here, and the one in
''' each method's SoapDocumentMethod attribute, must match the service description for request and
''' reply elements to line up. DebuggerStepThrough makes the debugger step over these members.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="MaintainCubeeSoap", [Namespace]:="http://tempuri.org/")>  _
Public Class MaintainCubee
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' One completion delegate per operation. Each stays Nothing until the first async call of that
    ''' operation sets it, and is then reused for every later call, so repeated calls don't allocate
    ''' a new delegate.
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
    ''' False only while default credentials are on because the constructor found a local endpoint.
    ''' Any assignment through the UseDefaultCredentials property, or a non-local starting Url, sets
    ''' it True, and from then on the Url setter no longer touches credentials.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    Public Sub New()
        MyBase.New
        ' Reads the endpoint from an application settings entry. Assigning through Me.Url runs the
        ' shadowed setter below, not the base setter directly.
        Me.Url = My.MySettings.Default.CB_com_zaltelix_ingridaccount_MaintainCubee
        ' A local endpoint means the host name localhost on a port of 1024 or more, as
        ' IsLocalFileSystemWebService tests. For such an endpoint the proxy sends the default
        ' credentials of the running security context.
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            Me.UseDefaultCredentials = true
            ' Must come after the line above. The shadowed UseDefaultCredentials setter has just
            ' set the flag True, and resetting it marks the credentials as automatic, so a later
            ' move to a non-local Url can undo them.
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' Non-local start. Marking the credentials as explicit means the Url setter never
            ' changes them, whatever Url is assigned later.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' Shadows rather than overrides. An assignment made through a variable typed as the base class
    ''' reaches MyBase.Url directly and skips the credential check below.
    ''' </summary>
    Public Shadows Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            ' All three conditions must hold: the current endpoint is local, the credentials were
            ' set automatically, and the new endpoint is not local. Example: a proxy built against
            ' localhost port 8080 has UseDefaultCredentials True and the flag False. Assigning a
            ' Url on another host turns the credentials off, while assigning localhost port 9000
            ' leaves them on.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' Writes the base property directly so the flag stays False; going through
                ' Me.UseDefaultCredentials would mark the setting explicit. Moving from a
                ' non-local Url back to a local one never turns the credentials on again.
                MyBase.UseDefaultCredentials = false
            End If
            ' The assignment comes after the check because the check needs the old value still in
            ' MyBase.Url.
            MyBase.Url = value
        End Set
    End Property
    
    ''' <summary>
    ''' Also shadowed, so only assignments made through this class's type record that the caller
    ''' chose the setting.
    ''' </summary>
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            MyBase.UseDefaultCredentials = value
            ' Outside the constructor nothing resets this flag. After any explicit assignment, Url
            ' changes leave the credentials alone.
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    ''' <summary>
    ''' Each Completed event is raised from the matching On...OperationCompleted callback when an
    ''' async call ends, whether it succeeded, failed or was cancelled. Its args are built from the
    ''' reply array, the error, the cancellation flag and the userState given to the ...Async call.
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
    ''' Parameters typed Object are serialized with their runtime type recorded in the XML, so each
    ''' argument must be of a type the XmlSerializer can write. Wrapped style puts every parameter
    ''' in as a child element of one CreateCubee request element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateCubee", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function CreateCubee(ByVal UserNames As Object, ByVal FromUserUIN As Object, ByVal WallUserUIN As Object, ByVal Content As Object, ByVal MessageType As Object, ByVal Header As Object, ByVal Category As Object, ByVal StreamId As Object, ByVal ReminderDate As Object, ByVal ReminderFlag As Object, ByVal Preview As Object) As String
        ' Invoke matches array entries to the method's parameters by position and blocks until the
        ' reply arrives. It throws on a SOAP fault or a transport failure instead of returning.
        ' Reordering the array without reordering the parameters sends values under the wrong
        ' element names.
        Dim results() As Object = Me.Invoke("CreateCubee", New Object() {UserNames, FromUserUIN, WallUserUIN, Content, MessageType, Header, Category, StreamId, ReminderDate, ReminderFlag, Preview})
        ' Index 0 holds the deserialized return value. With Option Strict Off the conversion is
        ' checked only at run time, and a missing result yields Nothing.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState, so this call carries no token that CancelAsync could single
    ''' out.
    ''' </summary>
    Public Overloads Sub CreateCubeeAsync(ByVal UserNames As Object, ByVal FromUserUIN As Object, ByVal WallUserUIN As Object, ByVal Content As Object, ByVal MessageType As Object, ByVal Header As Object, ByVal Category As Object, ByVal StreamId As Object, ByVal ReminderDate As Object, ByVal ReminderFlag As Object, ByVal Preview As Object)
        Me.CreateCubeeAsync(UserNames, FromUserUIN, WallUserUIN, Content, MessageType, Header, Category, StreamId, ReminderDate, ReminderFlag, Preview, Nothing)
    End Sub
    
    Public Overloads Sub CreateCubeeAsync(ByVal UserNames As Object, ByVal FromUserUIN As Object, ByVal WallUserUIN As Object, ByVal Content As Object, ByVal MessageType As Object, ByVal Header As Object, ByVal Category As Object, ByVal StreamId As Object, ByVal ReminderDate As Object, ByVal ReminderFlag As Object, ByVal Preview As Object, ByVal userState As Object)
        ' The delegate is created on the first call and shared by all later CreateCubee async
        ' calls. Those calls are told apart only by their userState.
        If (Me.CreateCubeeOperationCompleted Is Nothing) Then
            Me.CreateCubeeOperationCompleted = AddressOf Me.OnCreateCubeeOperationCompleted
        End If
        ' Returns at once. InvokeAsync runs the request in the background, then calls the delegate
        ' with an InvokeCompletedEventArgs through the synchronization context captured when the
        ' call started.
        Me.InvokeAsync("CreateCubee", New Object() {UserNames, FromUserUIN, WallUserUIN, Content, MessageType, Header, Category, StreamId, ReminderDate, ReminderFlag, Preview}, Me.CreateCubeeOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for both CreateCubeeAsync overloads. It turns the base class's
    ''' InvokeCompletedEventArgs into the args type of CreateCubeeCompleted.
    ''' </summary>
    Private Sub OnCreateCubeeOperationCompleted(ByVal arg As Object)
        ' CreateCubeeCompletedEvent is the hidden delegate field that Visual Basic declares for
        ' the event. Testing it skips the cast and the args allocation when no handler is
        ' attached.
        If (Not (Me.CreateCubeeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is the same object array a blocking call would get, with the return value at
            ' index 0. When the call failed, Error holds the exception instead.
            RaiseEvent CreateCubeeCompleted(Me, New CreateCubeeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Second CreateCubee overload. MessageName CreateCubee1 lets the two overloads exist as
    ''' separate web methods. The SOAP action and request element use CreateCubeeWithTagsAndRatings,
    ''' and the reply is read from the CreateCubeeWithTagsAndRatingsResult element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateCubeeWithTagsAndRatings", RequestElementName:="CreateCubeeWithTagsAndRatings", RequestNamespace:="http://tempuri.org/", ResponseElementName:="CreateCubeeWithTagsAndRatingsResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
     System.Web.Services.WebMethodAttribute(MessageName:="CreateCubee1")>  _
    Public Overloads Function CreateCubee(ByVal UserNames As Object, ByVal FromUserUIN As Object, ByVal WallUserUIN As Object, ByVal Content As Object, ByVal MessageType As Object, ByVal Header As Object, ByVal Category As Object, ByVal StreamId As Object, ByVal ReminderDate As Object, ByVal ReminderFlag As Object, ByVal Preview As Object, ByVal Tags As Object, ByVal Rating As Object) As <System.Xml.Serialization.XmlElementAttribute("CreateCubeeWithTagsAndRatingsResult")> String
        ' The name passed to Invoke is the message name CreateCubee1. Passing CreateCubee would
        ' select the 11-parameter message of the first overload, which doesn't match these 13
        ' values.
        Dim results() As Object = Me.Invoke("CreateCubee1", New Object() {UserNames, FromUserUIN, WallUserUIN, Content, MessageType, Header, Category, StreamId, ReminderDate, ReminderFlag, Preview, Tags, Rating})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' The async form of this overload is named CreateCubee1Async and raises CreateCubee1Completed.
    ''' Callers must subscribe to that event, not to CreateCubeeCompleted.
    ''' </summary>
    Public Overloads Sub CreateCubee1Async(ByVal UserNames As Object, ByVal FromUserUIN As Object, ByVal WallUserUIN As Object, ByVal Content As Object, ByVal MessageType As Object, ByVal Header As Object, ByVal Category As Object, ByVal StreamId As Object, ByVal ReminderDate As Object, ByVal ReminderFlag As Object, ByVal Preview As Object, ByVal Tags As Object, ByVal Rating As Object)
        Me.CreateCubee1Async(UserNames, FromUserUIN, WallUserUIN, Content, MessageType, Header, Category, StreamId, ReminderDate, ReminderFlag, Preview, Tags, Rating, Nothing)
    End Sub
    
    ''' <summary>
    ''' Uses its own delegate field, separate from CreateCubeeAsync, so completions of the two
    ''' overloads never raise each other's event.
    ''' </summary>
    Public Overloads Sub CreateCubee1Async(ByVal UserNames As Object, ByVal FromUserUIN As Object, ByVal WallUserUIN As Object, ByVal Content As Object, ByVal MessageType As Object, ByVal Header As Object, ByVal Category As Object, ByVal StreamId As Object, ByVal ReminderDate As Object, ByVal ReminderFlag As Object, ByVal Preview As Object, ByVal Tags As Object, ByVal Rating As Object, ByVal userState As Object)
        If (Me.CreateCubee1OperationCompleted Is Nothing) Then
            Me.CreateCubee1OperationCompleted = AddressOf Me.OnCreateCubee1OperationCompleted
        End If
        Me.InvokeAsync("CreateCubee1", New Object() {UserNames, FromUserUIN, WallUserUIN, Content, MessageType, Header, Category, StreamId, ReminderDate, ReminderFlag, Preview, Tags, Rating}, Me.CreateCubee1OperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises CreateCubee1Completed only. A handler on CreateCubeeCompleted never sees these
    ''' replies.
    ''' </summary>
    Private Sub OnCreateCubee1OperationCompleted(ByVal arg As Object)
        If (Not (Me.CreateCubee1CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent CreateCubee1Completed(Me, New CreateCubee1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Not overloaded, so the name given to Invoke is the method name. Unlike the create calls, it
    ''' takes CubeeId and the editable fields but no user or stream identifiers.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateCubee", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateCubee(ByVal CubeeId As Object, ByVal Content As Object, ByVal Header As Object, ByVal Category As Object, ByVal ReminderDate As Object, ByVal ReminderFlag As Object, ByVal Tags As Object, ByVal Rating As Object) As String
        Dim results() As Object = Me.Invoke("UpdateCubee", New Object() {CubeeId, Content, Header, Category, ReminderDate, ReminderFlag, Tags, Rating})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Same Nothing userState as the other short async overloads, so the call can't be cancelled
    ''' individually.
    ''' </summary>
    Public Overloads Sub UpdateCubeeAsync(ByVal CubeeId As Object, ByVal Content As Object, ByVal Header As Object, ByVal Category As Object, ByVal ReminderDate As Object, ByVal ReminderFlag As Object, ByVal Tags As Object, ByVal Rating As Object)
        Me.UpdateCubeeAsync(CubeeId, Content, Header, Category, ReminderDate, ReminderFlag, Tags, Rating, Nothing)
    End Sub
    
    Public Overloads Sub UpdateCubeeAsync(ByVal CubeeId As Object, ByVal Content As Object, ByVal Header As Object, ByVal Category As Object, ByVal ReminderDate As Object, ByVal ReminderFlag As Object, ByVal Tags As Object, ByVal Rating As Object, ByVal userState As Object)
        If (Me.UpdateCubeeOperationCompleted Is Nothing) Then
            Me.UpdateCubeeOperationCompleted = AddressOf Me.OnUpdateCubeeOperationCompleted
        End If
        Me.InvokeAsync("UpdateCubee", New Object() {CubeeId, Content, Header, Category, ReminderDate, ReminderFlag, Tags, Rating}, Me.UpdateCubeeOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Follows the same guard-cast-raise steps as the create callbacks, with
    ''' UpdateCubeeCompletedEventArgs.
    ''' </summary>
    Private Sub OnUpdateCubeeOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateCubeeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateCubeeCompleted(Me, New UpdateCubeeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The blog and lookup operations take String parameters, so each value is written as a plain
    ''' string element with no runtime type recorded.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/AddBlog", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddBlog(ByVal StreamType As String, ByVal Category As String, ByVal Heading As String, ByVal FromUserUIN As String, ByVal ToUserUIN As String, ByVal BlogthemeID As String) As String
        Dim results() As Object = Me.Invoke("AddBlog", New Object() {StreamType, Category, Heading, FromUserUIN, ToUserUIN, BlogthemeID})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing userState to the full overload below.
    ''' </summary>
    Public Overloads Sub AddBlogAsync(ByVal StreamType As String, ByVal Category As String, ByVal Heading As String, ByVal FromUserUIN As String, ByVal ToUserUIN As String, ByVal BlogthemeID As String)
        Me.AddBlogAsync(StreamType, Category, Heading, FromUserUIN, ToUserUIN, BlogthemeID, Nothing)
    End Sub
    
    Public Overloads Sub AddBlogAsync(ByVal StreamType As String, ByVal Category As String, ByVal Heading As String, ByVal FromUserUIN As String, ByVal ToUserUIN As String, ByVal BlogthemeID As String, ByVal userState As Object)
        If (Me.AddBlogOperationCompleted Is Nothing) Then
            Me.AddBlogOperationCompleted = AddressOf Me.OnAddBlogOperationCompleted
        End If
        Me.InvokeAsync("AddBlog", New Object() {StreamType, Category, Heading, FromUserUIN, ToUserUIN, BlogthemeID}, Me.AddBlogOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raised only when AddBlogCompleted has a handler. Otherwise the reply is dropped.
    ''' </summary>
    Private Sub OnAddBlogOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddBlogCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AddBlogCompleted(Me, New AddBlogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' No return value. The array that Invoke returns is discarded, so success shows only as the
    ''' absence of an exception.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateBlog", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub UpdateBlog(ByVal streamId As String, ByVal category As String, ByVal Heading As String, ByVal BlogThemeID As String)
        Me.Invoke("UpdateBlog", New Object() {streamId, category, Heading, BlogThemeID})
    End Sub
    
    Public Overloads Sub UpdateBlogAsync(ByVal streamId As String, ByVal category As String, ByVal Heading As String, ByVal BlogThemeID As String)
        Me.UpdateBlogAsync(streamId, category, Heading, BlogThemeID, Nothing)
    End Sub
    
    ''' <summary>
    ''' The argument order here must match UpdateBlog's parameter order, because the service reads
    ''' values by position.
    ''' </summary>
    Public Overloads Sub UpdateBlogAsync(ByVal streamId As String, ByVal category As String, ByVal Heading As String, ByVal BlogThemeID As String, ByVal userState As Object)
        If (Me.UpdateBlogOperationCompleted Is Nothing) Then
            Me.UpdateBlogOperationCompleted = AddressOf Me.OnUpdateBlogOperationCompleted
        End If
        Me.InvokeAsync("UpdateBlog", New Object() {streamId, category, Heading, BlogThemeID}, Me.UpdateBlogOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' There is no result to carry, so the args are the framework's AsyncCompletedEventArgs, and
    ''' invokeArgs.Results is ignored.
    ''' </summary>
    Private Sub OnUpdateBlogOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateBlogCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateBlogCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends one string and returns the string the service replies with. What comes back when
    ''' nothing matches is decided by the service.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetUserUINForEmail", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetUserUINForEmail(ByVal email As String) As String
        Dim results() As Object = Me.Invoke("GetUserUINForEmail", New Object() {email})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Short overload. The pending call has no userState key.
    ''' </summary>
    Public Overloads Sub GetUserUINForEmailAsync(ByVal email As String)
        Me.GetUserUINForEmailAsync(email, Nothing)
    End Sub
    
    Public Overloads Sub GetUserUINForEmailAsync(ByVal email As String, ByVal userState As Object)
        If (Me.GetUserUINForEmailOperationCompleted Is Nothing) Then
            Me.GetUserUINForEmailOperationCompleted = AddressOf Me.OnGetUserUINForEmailOperationCompleted
        End If
        Me.InvokeAsync("GetUserUINForEmail", New Object() {email}, Me.GetUserUINForEmailOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raised only when GetUserUINForEmailCompleted has a handler.
    ''' </summary>
    Private Sub OnGetUserUINForEmailOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetUserUINForEmailCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetUserUINForEmailCompleted(Me, New GetUserUINForEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes a ZName and returns the reply string. GetZNameForUserUIN sends a UserUIN and returns a
    ''' ZName string instead.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetUserUINForZname", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetUserUINForZname(ByVal ZName As String) As String
        Dim results() As Object = Me.Invoke("GetUserUINForZname", New Object() {ZName})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub GetUserUINForZnameAsync(ByVal ZName As String)
        Me.GetUserUINForZnameAsync(ZName, Nothing)
    End Sub
    
    ''' <summary>
    ''' Keeps its own delegate field, so the lookups can run at the same time without sharing
    ''' callbacks.
    ''' </summary>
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
    ''' Single-string request. The reply is cast to String at run time, and a missing reply gives
    ''' Nothing.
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
    
    ''' <summary>
    ''' Raises GetZNameForUserUINCompleted with the result array from the background call.
    ''' </summary>
    Private Sub OnGetZNameForUserUINOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetZNameForUserUINCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetZNameForUserUINCompleted(Me, New GetZNameForUserUINCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes a group UIN and returns the reply string. GetGroupUINForGName sends a group name
    ''' instead.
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
    ''' Takes GroupName as the only request element and returns the service's string reply.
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
    
    ''' <summary>
    ''' Raised only when GetGroupUINForGNameCompleted has a handler.
    ''' </summary>
    Private Sub OnGetGroupUINForGNameOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetGroupUINForGNameCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetGroupUINForGNameCompleted(Me, New GetGroupUINForGNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The only operation that returns Boolean. It sends ZName and GroupName in that order.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CheckUserIsInGroup", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CheckUserIsInGroup(ByVal ZName As String, ByVal GroupName As String) As Boolean
        Dim results() As Object = Me.Invoke("CheckUserIsInGroup", New Object() {ZName, GroupName})
        ' Under Visual Basic conversion rules, a missing reply (Nothing) converts to False rather
        ' than throwing.
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub CheckUserIsInGroupAsync(ByVal ZName As String, ByVal GroupName As String)
        Me.CheckUserIsInGroupAsync(ZName, GroupName, Nothing)
    End Sub
    
    ''' <summary>
    ''' Forwards both names and the userState to InvokeAsync, whose completion raises
    ''' CheckUserIsInGroupCompleted.
    ''' </summary>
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
    ''' Returns Integer. It sends five strings in declared order.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateCommunity", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CreateCommunity(ByVal UserUIN As String, ByVal CommunityName As String, ByVal CommunityLogo As String, ByVal Desc As String, ByVal Category As String) As Integer
        Dim results() As Object = Me.Invoke("CreateCommunity", New Object() {UserUIN, CommunityName, CommunityLogo, Desc, Category})
        ' As with CheckUserIsInGroup, a missing reply converts to 0 instead of raising an error.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub CreateCommunityAsync(ByVal UserUIN As String, ByVal CommunityName As String, ByVal CommunityLogo As String, ByVal Desc As String, ByVal Category As String)
        Me.CreateCommunityAsync(UserUIN, CommunityName, CommunityLogo, Desc, Category, Nothing)
    End Sub
    
    ''' <summary>
    ''' The full async overload. It creates the delegate once, then starts the background call.
    ''' </summary>
    Public Overloads Sub CreateCommunityAsync(ByVal UserUIN As String, ByVal CommunityName As String, ByVal CommunityLogo As String, ByVal Desc As String, ByVal Category As String, ByVal userState As Object)
        If (Me.CreateCommunityOperationCompleted Is Nothing) Then
            Me.CreateCommunityOperationCompleted = AddressOf Me.OnCreateCommunityOperationCompleted
        End If
        Me.InvokeAsync("CreateCommunity", New Object() {UserUIN, CommunityName, CommunityLogo, Desc, Category}, Me.CreateCommunityOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises CreateCommunityCompleted with the result array, error, cancellation flag and
    ''' userState.
    ''' </summary>
    Private Sub OnCreateCommunityOperationCompleted(ByVal arg As Object)
        If (Not (Me.CreateCommunityCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent CreateCommunityCompleted(Me, New CreateCommunityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Makes the base class's protected CancelAsync callable from outside. It cancels the pending
    ''' call whose userState equals the argument, and that call's Completed event is still raised,
    ''' with Cancelled True.
    ''' </summary>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
    
    ''' <summary>
    ''' Decides whether an endpoint counts as local: the host must be the name localhost, compared
    ''' ignoring case, and the port must be 1024 or more.
    ''' </summary>
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' Nothing or the empty-string instance counts as not local, so the constructor and the Url
        ' setter can call this before any Url is set.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' A relative or malformed URL makes the Uri constructor throw UriFormatException, which
        ' propagates out of the Url setter or the constructor.
        Dim wsUri As System.Uri = New System.Uri(url)
        ' Example: localhost on port 8080 is local. Localhost with no port gets the http default
        ' of 80 and is not local. A loopback IP address is not local either, because only the host
        ' name text is compared.
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class
