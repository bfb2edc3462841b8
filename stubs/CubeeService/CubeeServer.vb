' Stand-in for the Cubee web service that MaintainCubee calls (the real service can't be had here).
' It answers the SOAP 1.1 document/literal requests of the client's twelve operations over
' HttpListener and does their work in memory, on the users of a small data file (UIN ZName e-mail).
' An unknown cubee or blog id is a SOAP fault; an unknown user or group an empty answer.
Imports System.Net
Imports System.Text

Public Class CubeeServer
    Private Const Tempuri As String = "http://tempuri.org/"
    Private Shared ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"

    Private ReadOnly listener As New HttpListener()
    Private ReadOnly users As New List(Of String())
    Private ReadOnly groups As New List(Of Group)
    Private ReadOnly cubees As New Dictionary(Of String, Dictionary(Of String, String))
    Private ReadOnly blogs As New Dictionary(Of String, Dictionary(Of String, String))
    Private lastId As Integer

    Private Class Group
        Public UIN As String
        Public Name As String
        Public Members As New List(Of String)
    End Class

    ''' <summary>
    ''' prefix: what HttpListener serves, such as "http://localhost:8080/"; usersFile: a line per
    ''' user, "UIN ZName e-mail" ('#' starts a comment).
    ''' </summary>
    Public Sub New(ByVal prefix As String, ByVal usersFile As String)
        listener.Prefixes.Add(prefix)
        For Each line As String In File.ReadAllLines(usersFile)
            Dim fields As String() = line.Split(New Char() {" "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
            If fields.Length = 3 AndAlso Not line.StartsWith("#") Then users.Add(fields)
        Next
    End Sub

    Public Sub Start()
        listener.Start()
        listener.BeginGetContext(AddressOf Serve, Nothing)
    End Sub

    Public Sub [Stop]()
        listener.Close()
    End Sub

    Private Sub Serve(ByVal result As IAsyncResult)
        Dim context As HttpListenerContext
        Try
            context = listener.EndGetContext(result)
            listener.BeginGetContext(AddressOf Serve, Nothing)
        Catch ex As Exception When TypeOf ex Is HttpListenerException OrElse TypeOf ex Is ObjectDisposedException
            Return
        End Try
        Dim body As XElement
        Using reader As New StreamReader(context.Request.InputStream)
            body = XDocument.Parse(reader.ReadToEnd()).Root.Element(Soap + "Body").Elements().First()
        End Using
        Dim answer As XElement
        Try
            SyncLock Me
                answer = Perform(body.Name.LocalName, body.Elements().ToDictionary(Function(e) e.Name.LocalName, Function(e) e.Value))
            End SyncLock
            context.Response.StatusCode = 200
        Catch ex As ArgumentException
            answer = New XElement(Soap + "Fault", New XElement("faultcode", "soap:Client"), New XElement("faultstring", ex.Message), New XElement("detail"))
            context.Response.StatusCode = 500
        End Try
        Dim reply As Byte() = Encoding.UTF8.GetBytes(New XDocument(New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Soap), New XElement(Soap + "Body", answer))).ToString())
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.ContentLength64 = reply.Length
        context.Response.OutputStream.Write(reply, 0, reply.Length)
        context.Response.Close()
    End Sub

    ''' <summary>
    ''' Does one operation and returns its response element; ArgumentException becomes a fault.
    ''' </summary>
    Private Function Perform(ByVal operation As String, ByVal args As Dictionary(Of String, String)) As XElement
        Dim result As Object = Nothing
        Dim arg = Function(name As String) If(args.ContainsKey(name), args(name), "")
        Select Case operation
            Case "GetUserUINForEmail"
                result = UserField(2, arg("email"), 0)
            Case "GetUserUINForZname"
                result = UserField(1, arg("ZName"), 0)
            Case "GetZNameForUserUIN"
                result = UserField(0, arg("UserUIN"), 1)
            Case "CreateCommunity"
                result = 0
                If UserField(0, arg("UserUIN"), 0) <> "" Then
                    Dim created As New Group With {.UIN = NewId(), .Name = arg("CommunityName")}
                    created.Members.Add(arg("UserUIN"))
                    groups.Add(created)
                    result = CInt(created.UIN)
                End If
            Case "GetGroupNameForGroupUIN"
                result = If(groups.FirstOrDefault(Function(g) g.UIN = arg("groupUIN"))?.Name, "")
            Case "GetGroupUINForGName"
                result = If(FindGroup(arg("GroupName"))?.UIN, "")
            Case "CheckUserIsInGroup"
                Dim group As Group = FindGroup(arg("GroupName"))
                result = group IsNot Nothing AndAlso group.Members.Contains(UserField(1, arg("ZName"), 0))
            Case "CreateCubee", "CreateCubeeWithTagsAndRatings"
                result = NewId()
                cubees(result) = args
            Case "UpdateCubee"
                Update(cubees, "cubee", arg("CubeeId"), args)
                result = arg("CubeeId")
            Case "AddBlog"
                result = NewId()
                blogs(result) = args
            Case "UpdateBlog"
                Update(blogs, "blog", arg("streamId"), args)
            Case Else
                Throw New ArgumentException("Unknown operation " & operation)
        End Select
        Dim response As New XElement(XName.Get(operation & "Response", Tempuri))
        If result IsNot Nothing Then
            response.Add(New XElement(XName.Get(operation & "Result", Tempuri), If(TypeOf result Is Boolean, result.ToString().ToLowerInvariant(), result)))
        End If
        Return response
    End Function

    ''' <summary>
    ''' The field wanted of the user whose field "match" equals the value given (0 UIN, 1 ZName,
    ''' 2 e-mail), or "" for an unknown user.
    ''' </summary>
    Private Function UserField(ByVal match As Integer, ByVal value As String, ByVal wanted As Integer) As String
        Dim user As String() = users.FirstOrDefault(Function(u) String.Equals(u(match), value, StringComparison.OrdinalIgnoreCase))
        Return If(user Is Nothing, "", user(wanted))
    End Function

    Private Function FindGroup(ByVal name As String) As Group
        Return groups.FirstOrDefault(Function(g) String.Equals(g.Name, name, StringComparison.OrdinalIgnoreCase))
    End Function

    Private Function NewId() As String
        lastId += 1
        Return CStr(lastId)
    End Function

    Private Shared Sub Update(ByVal store As Dictionary(Of String, Dictionary(Of String, String)), ByVal kind As String, ByVal id As String, ByVal args As Dictionary(Of String, String))
        If Not store.ContainsKey(id) Then Throw New ArgumentException("Unknown " & kind & " id " & id)
        For Each pair In args
            store(id)(pair.Key) = pair.Value
        Next
    End Sub
End Class
