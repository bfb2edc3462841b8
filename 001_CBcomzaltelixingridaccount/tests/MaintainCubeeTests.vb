Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Web.Services.Protocols

''' <summary>
''' MaintainCubee against the Cubee service stand-in, started on a free loopback port.
''' </summary>
Public Class MaintainCubeeTests
    Implements IDisposable

    ''' <summary>
    ''' The server is built and started in the constructor and stopped in Dispose. xUnit makes a new
    ''' instance for every test, so each test gets its own server with empty community and cubee
    ''' stores, and the names and ids it creates never meet another test's.
    ''' </summary>
    Private ReadOnly server As CubeeService.CubeeServer
    Private ReadOnly service As New MaintainCubee()

    Public Sub New()
        Dim port As Integer = FreePort()
        ' The server serves the bare prefix, and HttpListener also matches paths below a prefix.
        ' Because of that, the client's ".asmx" path set below still reaches it.
        server = New CubeeService.CubeeServer("http://localhost:" & port & "/", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "users.txt"))
        server.Start()
        service.Url = "http://localhost:" & port & "/MaintainCubee.asmx"
    End Sub

    ''' <summary>
    ''' Port 0 lets the system pick a free loopback port. The probe reads that port and is stopped
    ''' at once, so the port is free again for the HttpListener to bind.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Stop()
    End Sub

    <Fact>
    Public Sub UserLookupsFollowTheUsersFile()
        ' These expectations hold only while users.txt maps bob's e-mail to 1002, carol to 1003
        ' and 1001 to alice.
        Assert.Equal("1002", service.GetUserUINForEmail("bob@example.com"))
        Assert.Equal("1003", service.GetUserUINForZname("carol"))
        Assert.Equal("alice", service.GetZNameForUserUIN("1001"))
        ' An e-mail that is not in the users file comes back as an empty string, not as a fault.
        Assert.Equal("", service.GetUserUINForEmail("nobody@example.com"))
    End Sub

    <Fact>
    Public Sub CommunityHasItsCreatorAsMember()
        Dim group As Integer = service.CreateCommunity("1001", "Gardeners", "", "People who grow things", "Hobby")
        ' A result of 0 means no community was made, so any other value is taken as the new
        ' group's id.
        Assert.NotEqual(0, group)
        Assert.Equal("Gardeners", service.GetGroupNameForGroupUIN(CStr(group)))
        Assert.Equal(CStr(group), service.GetGroupUINForGName("Gardeners"))
        Assert.True(service.CheckUserIsInGroup("alice", "Gardeners"))
        ' Only the creator's UIN is put in the new group, so a user who exists but did not create
        ' it is not a member.
        Assert.False(service.CheckUserIsInGroup("bob", "Gardeners"))
        Assert.Equal("", service.GetGroupUINForGName("Nobody's group"))
    End Sub

    ''' <summary>
    ''' Both CreateCubee overloads store a cubee (the second travels as
    ''' CreateCubeeWithTagsAndRatings), and UpdateCubee changes a stored one.
    ''' </summary>
    <Fact>
    Public Sub CubeesAndBlogsAreStoredAndUpdated()
        Dim first As String = service.CreateCubee("alice", "1001", "1002", "Hello", "text", "Hi", "Chat", "", "", "false", "Hello")
        Dim second As String = service.CreateCubee("alice", "1001", "1002", "Tagged", "text", "Hi", "Chat", "", "", "false", "Tagged", "news", "4")
        ' Each create call gets its own id, so two cubees posted one after the other must never
        ' share one.
        Assert.NotEqual(first, second)
        Assert.Equal(second, service.UpdateCubee(second, "Tagged again", "Hi", "Chat", "", "false", "news", "5"))
        Dim blog As String = service.AddBlog("blog", "Hobby", "Garden diary", "1001", "1002", "7")
        ' UpdateBlog has no result to check, so this line only shows that the update of a known
        ' blog id raises no fault.
        service.UpdateBlog(blog, "Hobby", "Garden diary, week 2", "7")
    End Sub

    <Fact>
    Public Sub SoapFaultReachesTheCaller()
        ' Cubee 999 was never created in this test's fresh server. The fault's faultstring reaches
        ' the caller as the message of the SoapException that the SOAP client throws.
        Dim fault = Assert.Throws(Of SoapException)(Sub() service.UpdateCubee("999", "x", "x", "x", "", "false", "", ""))
        Assert.Contains("Unknown cubee id 999", fault.Message)
    End Sub

    <Fact>
    Public Sub AsyncCallRaisesItsCompletedEventWithTheResult()
        Dim done As New ManualResetEvent(False)
        Dim args As GetZNameForUserUINCompletedEventArgs = Nothing
        AddHandler service.GetZNameForUserUINCompleted, Sub(sender, e)
                                                            args = e
                                                            done.Set()
                                                        End Sub
        service.GetZNameForUserUINAsync("1002", "state")
        ' The 10-second limit turns a completed event that never arrives into a failed test
        ' instead of a hung one.
        Assert.True(done.WaitOne(10000))
        Assert.Equal("bob", args.Result)
        ' The state object given to the Async call comes back unchanged as UserState on the
        ' completed event.
        Assert.Equal("state", args.UserState)
    End Sub

    <Fact>
    Public Sub CancelAsyncGivesACancelledCompletedEvent()
        ' This listener accepts TCP connections but never answers them. The request therefore
        ' stays in flight, and CancelAsync is sure to find it still running.
        Dim silent As New TcpListener(IPAddress.Loopback, 0)
        silent.Start()
        service.Url = "http://localhost:" & CType(silent.LocalEndpoint, IPEndPoint).Port & "/MaintainCubee.asmx"
        Dim done As New ManualResetEvent(False)
        Dim args As GetUserUINForEmailCompletedEventArgs = Nothing
        AddHandler service.GetUserUINForEmailCompleted, Sub(sender, e)
                                                            args = e
                                                            done.Set()
                                                        End Sub
        Dim state As New Object()
        service.GetUserUINForEmailAsync("bob@example.com", state)
        ' CancelAsync picks the call to cancel by the same state object that was passed to
        ' GetUserUINForEmailAsync.
        service.CancelAsync(state)
        Assert.True(done.WaitOne(10000))
        silent.Stop()
        Assert.True(args.Cancelled)
        ' On cancelled event args, reading Result raises InvalidOperationException instead of
        ' returning a value.
        Assert.Throws(Of InvalidOperationException)(Function() args.Result)
    End Sub

    ''' <summary>
    ''' A local URL (localhost, port 1024 or more) picks default credentials; moving to a URL
    ''' that is not local drops them, unless the caller set them.
    ''' </summary>
    <Fact>
    Public Sub UrlDropsDefaultCredentialsOnlyWhenTheyWereNotSetExplicitly()
        Dim automatic As New MaintainCubee()
        ' A fresh client keeps its built-in URL, which the test expects to count as local, so
        ' default credentials start switched on.
        Assert.True(automatic.UseDefaultCredentials)
        automatic.Url = "http://localhost:80/MaintainCubee.asmx"
        ' Port 80 is below 1024, so localhost alone does not make this URL local.
        Assert.False(automatic.UseDefaultCredentials)

        Dim chosen As New MaintainCubee()
        ' Once set by the caller, the flag survives a later change to a URL that is not local.
        chosen.UseDefaultCredentials = True
        chosen.Url = "http://cubee.example.com/MaintainCubee.asmx"
        Assert.True(chosen.UseDefaultCredentials)
    End Sub
End Class
