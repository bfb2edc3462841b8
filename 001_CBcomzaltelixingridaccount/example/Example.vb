' Calls the Cubee web service through MaintainCubee, at the client's URL setting: finds a user,
' makes a community, checks who is in it, then posts a cubee and updates it.
Module Example
    Sub Main(ByVal args As String())
        Dim service As New MaintainCubee()
        If args.Length > 0 Then service.Url = args(0)
        Console.WriteLine("Service: " & service.Url)

        Dim uin As String = service.GetUserUINForEmail("alice@example.com")
        Dim zname As String = service.GetZNameForUserUIN(uin)
        Console.WriteLine("alice@example.com is user " & uin & ", " & zname)

        Dim group As Integer = service.CreateCommunity(uin, "Gardeners", "", "People who grow things", "Hobby")
        Console.WriteLine("Created community " & group & ": " & service.GetGroupNameForGroupUIN(CStr(group)))
        Console.WriteLine(zname & " is a member: " & service.CheckUserIsInGroup(zname, "Gardeners"))
        Console.WriteLine("bob is a member: " & service.CheckUserIsInGroup("bob", "Gardeners"))

        Dim cubee As String = service.CreateCubee(zname, uin, uin, "First tomatoes are in", "text", "Harvest", "Hobby", "", "", "false", "First tomatoes")
        Console.WriteLine("Posted cubee " & cubee)
        Console.WriteLine("Updated cubee " & service.UpdateCubee(cubee, "First tomatoes and beans are in", "Harvest", "Hobby", "", "false", "garden", "5"))
    End Sub
End Module
