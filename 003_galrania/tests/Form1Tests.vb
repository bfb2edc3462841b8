<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The jobs of the file-transfer window, each driven through its controls.
''' </summary>
Public Class Form1Tests

    ''' <summary>
    ''' Every DOS file in the listing test gets this fixed time, so the modified column can be
    ''' compared as a fixed string.
    ''' </summary>
    Private Shared ReadOnly Stamp As New DateTime(2025, 3, 14, 13, 45, 30)

    <Fact>
    Public Sub LocalLoginListsDirectoriesAndProfile()
        Using driver As New FormDriver()
            driver.Start()
            ' MAIN and WORK are the two directories FormDriver creates under the local root.
            ' Label6 is expected to show the name of the account the test runs under.
            Assert.Equal(New String() {"MAIN", "WORK"}, driver.Combo(1).Items.Cast(Of String)().ToArray())
            Assert.Equal(Environment.UserName, driver.Named(Of Label)("Label6").Text)
        End Using
    End Sub

    <Fact>
    Public Sub HostLoginListsPartitionsOfTheSessionFile()
        Using driver As New FormDriver()
            driver.Start()
            ' The partitions come from the host's CA7 session file, which FormDriver writes with
            ' PA1 and PB2. Label7 shows the host named by /NET:testhost.
            Assert.Equal(New String() {"PA1", "PB2"}, driver.Combo(2).Items.Cast(Of String)().ToArray())
            Assert.Equal("testhost", driver.Named(Of Label)("Label7").Text)
        End Using
    End Sub

    ''' <summary>
    ''' Every type shows its name, type, size (key files added for keyed types) and DOS date;
    ''' a type the list does not know is left out of the rows and the count.
    ''' </summary>
    <Fact>
    Public Sub ListingShowsEveryTypeAndSkipsUnknownTypes()
        ' Sizes add up every DOS file of a type. KEY is 7 from "abcde" (5) plus its .I00 "12" (2),
        ' and EXT is 10 from 6 + 3 + 1. QIC and PRG count only their .OBJ files, 7 and 8 bytes.
        Using driver As New FormDriver()
            Dim main As String = driver.Local("MAIN")
            FormDriver.PutFile(main, "TXT 8 8000 0 0", "", "ab")
            FormDriver.PutFile(main, "SEQ 1 10 0 0", "", "abc")
            FormDriver.PutFile(main, "CON 2 10 0 0", "", "abcd")
            FormDriver.PutFile(main, "KEY 4 10 2 0", "", "abcde", ".I00", "12")
            FormDriver.PutFile(main, "EXT 36 10 2 3 S1,2,5", "", "abcdef", ".I00", "123", ".I01", "4")
            FormDriver.PutFile(main, "QIC 16 0 0 0", ".OBJ", "1234567")
            FormDriver.PutFile(main, "PRG 80 0 0 0", ".OBJ", "12345678")
            ' ODD has a QDIR line and a DOS file, but its type is one the list does not know.
            ' Eight files are written and the label must still read "7 Files".
            FormDriver.PutFile(main, "ODD 3 10 0 0", "", "x")
            For Each dosFile As String In Directory.GetFiles(main)
                File.SetLastWriteTime(dosFile, Stamp)
            Next
            driver.Start()
            driver.ChooseDir(1, "MAIN")
            Dim modified As String = "03/14/2025 13:45:30"
            ' The rows come back sorted by name, and each size has a leading space, as " 4".
            Assert.Equal(New String() {
                "CON|Con| 4|" & modified, "EXT|Ext| 10|" & modified, "KEY|Key| 7|" & modified,
                "PRG|IB| 8|" & modified, "QIC|Qic| 7|" & modified, "SEQ|Seq| 3|" & modified,
                "TXT|Txt| 2|" & modified}, driver.Rows(1))
            Assert.Equal("7 Files", driver.Named(Of Label)("Label1").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ListingSpansMoreThanOneBuffer()
        Using driver As New FormDriver()
            ' 150 files on one partition make a listing long enough that rows must be neither lost
            ' nor repeated anywhere in it.
            For i As Integer = 1 To 150
                FormDriver.PutFile(driver.Host("part1"), "F" & i.ToString("000") & " 8 80 0 0", "", "x")
            Next
            driver.Start()
            driver.ChooseDir(2, "PA1")
            Assert.Equal(150, driver.List(2).Items.Count)
            ' The check covers the order as well as the count: F001 to F150, each exactly once.
            Assert.Equal(Enumerable.Range(1, 150).Select(Function(i) "F" & i.ToString("000")), driver.List(2).Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        End Using
    End Sub

    ''' <summary>
    ''' Every type goes left to right and back, with its key and sub-key files, byte for byte.
    ''' </summary>
    <Fact>
    Public Sub CopyCarriesEveryTypeBothWays()
        Using driver As New FormDriver()
            Dim main As String = driver.Local("MAIN")
            ' The program holds every character from 0 to 255 followed by 20000 "z" characters.
            ' Written below with code page 28591, each of these characters becomes one byte, so
            ' the .OBJ carries every byte value.
            Dim program As String = New String(Enumerable.Range(0, 256).Select(Function(b) ChrW(b)).ToArray()) & New String("z"c, 20000)
            FormDriver.PutFile(main, "TXT 8 8000 0 0", "", "text line" & vbLf)
            FormDriver.PutFile(main, "SEQ 1 40 0 0", "", "sequential record")
            FormDriver.PutFile(main, "KEY 4 60 6 0", "", "keyed data", ".I00", "key index")
            FormDriver.PutFile(main, "EXT 36 80 8 2 BYDATE,6,8 BYCUST,6,14", "", "ext data", ".I00", "primary", ".I01", "by date", ".I02", "by cust")
            ' PutFile writes an empty PRG.OBJ along with the QDIR line, and the next line
            ' overwrites it with the binary contents.
            FormDriver.PutFile(main, "PRG 80 0 0 0", ".OBJ", "")
            File.WriteAllText(Path.Combine(main, "PRG.OBJ"), program, Text.Encoding.GetEncoding(28591))
            ' The names are taken before the copy and include QDIR. AssertSameFiles uses them both
            ' for the byte comparison and for the file count of the target.
            Dim names As String() = Directory.GetFiles(main).Select(Function(f) Path.GetFileName(f)).ToArray()
            driver.Start()
            driver.ChooseDir(1, "MAIN")
            driver.ChooseDir(2, "PB2")
            ' Button1 copies the selected files from the left list to the right one, here from
            ' MAIN to the host partition PB2, whose folder is part2.
            driver.SelectAll(1)
            driver.Click("Button1")
            AssertSameFiles(main, driver.Host("part2"), names)
            Assert.Equal(5, driver.List(2).Items.Count)

            ' The return trip goes into the empty WORK directory, not back into MAIN. The files
            ' that arrive there are then compared with the untouched originals in MAIN, so both
            ' copies are checked.
            driver.ChooseDir(1, "WORK")
            driver.SelectAll(2)
            driver.Click("Button2")
            AssertSameFiles(main, driver.Local("WORK"), names)
            Assert.Equal(5, driver.List(1).Items.Count)
        End Using
    End Sub

    ''' <summary>
    ''' The copy carries the sub-keys the target created, and no sub-key files past them.
    ''' </summary>
    <Fact>
    Public Sub CopyStopsAtTheFirstSubKeyTheTargetRefuses()
        Using driver As New FormDriver()
            ' The target is expected to keep only the first sub-key, BYNAME. BYNOTE and BYCODE
            ' then appear neither in its QDIR nor as .I02 and .I03 files.
            FormDriver.PutFile(driver.Local("MAIN"), "EXT 36 20 4 0 BYNAME,4,4 BYNOTE,8,16 BYCODE,2,10", "", "ext data", ".I00", "primary", ".I01", "by name", ".I02", "by note", ".I03", "by code")
            driver.Start()
            driver.ChooseDir(1, "MAIN")
            driver.ChooseDir(2, "PB2")
            driver.SelectAll(1)
            driver.Click("Button1")
            Assert.Equal(New String() {"EXT 36 20 4 0 BYNAME,4,4"}, File.ReadAllLines(driver.Host("part2", "QDIR")))
            ' The ordinal order makes the expected array fixed whatever order Directory.GetFiles
            ' returns.
            Assert.Equal(New String() {"EXT", "EXT.I00", "EXT.I01", "QDIR"}, Directory.GetFiles(driver.Host("part2")).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(n) n, StringComparer.Ordinal).ToArray())
            Assert.Equal("by name", File.ReadAllText(driver.Host("part2", "EXT.I01")))
        End Using
    End Sub

    Private Shared Sub AssertSameFiles(ByVal fromDir As String, ByVal toDir As String, ByVal names As String())
        ' QDIR lines are compared after sorting, because the copy may write them in a different
        ' order than the source had them.
        Dim sorted = Function(dir As String) File.ReadAllLines(Path.Combine(dir, "QDIR")).OrderBy(Function(l) l).ToArray()
        Assert.Equal(sorted(fromDir), sorted(toDir))
        For Each name As String In names.Where(Function(n) n <> "QDIR")
            Assert.Equal(File.ReadAllBytes(Path.Combine(fromDir, name)), File.ReadAllBytes(Path.Combine(toDir, name)))
        Next
        ' Comparing the file counts means the target may not hold any extra file beyond those
        ' named.
        Assert.Equal(names.Length, Directory.GetFiles(toDir).Length)
    End Sub

    <Fact>
    Public Sub DeleteErasesTheSelectedFilesOnEitherSide()
        Using driver As New FormDriver()
            FormDriver.PutFile(driver.Local("MAIN"), "GONE 4 10 2 0", "", "data", ".I00", "key")
            FormDriver.PutFile(driver.Local("MAIN"), "KEPT 8 80 0 0", "", "text")
            FormDriver.PutFile(driver.Host("part1"), "HOSTF 8 80 0 0", "", "text")
            driver.Start()
            driver.ChooseDir(1, "MAIN")
            driver.ChooseDir(2, "PA1")
            ' Item 0 is GONE, so deleting it must also remove its key file GONE.I00 and its QDIR
            ' line, while KEPT stays.
            driver.List(1).Items(0).Selected = True
            driver.Click("Button6")
            Assert.Equal(New String() {"KEPT"}, driver.List(1).Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
            Assert.Equal(New String() {"KEPT", "QDIR"}, Directory.GetFiles(driver.Local("MAIN")).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(n) n).ToArray())

            ' Button5 deletes on the right side, the host partition PA1, whose folder is part1.
            ' Once every file is gone, only QDIR is left.
            driver.SelectAll(2)
            driver.Click("Button5")
            Assert.Empty(driver.List(2).Items)
            Assert.Equal(New String() {"QDIR"}, Directory.GetFiles(driver.Host("part1")).Select(Function(f) Path.GetFileName(f)).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub ColumnClickSortsAndASecondClickReverses()
        Using driver As New FormDriver()
            FormDriver.PutFile(driver.Host("part1"), "AAA 8 80 0 0", "", "123")
            FormDriver.PutFile(driver.Host("part1"), "BBB 1 80 0 0", "", "1")
            FormDriver.PutFile(driver.Host("part1"), "CCC 8 80 0 0", "", "12")
            driver.Start()
            driver.ChooseDir(2, "PA1")
            Dim list As ListView = driver.List(2)
            ' OnColumnClick is protected, so it is called through reflection. This raises the
            ' ListView's ColumnClick event the same way a click on the header would.
            Dim clickColumn = Sub(column As Integer) GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(list, New Object() {New ColumnClickEventArgs(column)})
            Dim names = Function() list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()

            ' The sizes are AAA 3, BBB 1 and CCC 2, so sorting by size gives BBB, CCC, AAA. The
            ' sorted column's header gets a "> " mark.
            clickColumn(2)
            Assert.Equal(New String() {"BBB", "CCC", "AAA"}, names())
            Assert.Equal("> Size", list.Columns(2).Text)
            ' A second click on the same column reverses the order and turns the mark into "< ".
            clickColumn(2)
            Assert.Equal(New String() {"AAA", "CCC", "BBB"}, names())
            Assert.Equal("< Size", list.Columns(2).Text)
            ' Sorting by another column gives back the plain "Size" header, and the names come in
            ' name order.
            clickColumn(0)
            Assert.Equal(New String() {"AAA", "BBB", "CCC"}, names())
            Assert.Equal("Size", list.Columns(2).Text)
        End Using
    End Sub

    ''' <summary>
    ''' Dropped files are copied into the list's directory: a .obj as a program, anything else,
    ''' with or without an extension, as text.
    ''' </summary>
    <Fact>
    Public Sub DropCopiesTextAndProgramFilesIntoTheList()
        Using driver As New FormDriver()
            Dim dropped As String = Path.Combine(driver.Root, "dropped")
            Directory.CreateDirectory(dropped)
            File.WriteAllText(Path.Combine(dropped, "notes.txt"), "some notes")
            File.WriteAllText(Path.Combine(dropped, "README"), "no extension")
            File.WriteAllText(Path.Combine(dropped, "PROG.obj"), "object code")
            driver.Start()
            driver.ChooseDir(1, "WORK")
            ' The three paths reach the list in one drop block, as one WM_DROPFILES message.
            driver.Drop(1, Path.Combine(dropped, "notes.txt"), Path.Combine(dropped, "README"), Path.Combine(dropped, "PROG.obj"))
            ' Only name and type are compared, because the dropped files carry the current time in
            ' their modified column. Ordinal order puts upper-case names before "notes.txt".
            Assert.Equal(New String() {"PROG|IB", "README|Txt", "notes.txt|Txt"}, driver.Rows(1).Select(Function(r) String.Join("|", r.Split("|"c).Take(2))).OrderBy(Function(r) r, StringComparer.Ordinal).ToArray())
            Assert.Equal("some notes", File.ReadAllText(driver.Local("WORK", "notes.txt")))
            Assert.Equal("no extension", File.ReadAllText(driver.Local("WORK", "README")))
            ' The dropped "PROG.obj" is stored as PROG with an upper-case .OBJ file, and its
            ' contents are kept as they were.
            Assert.Equal("object code", File.ReadAllText(driver.Local("WORK", "PROG.OBJ")))
        End Using
    End Sub
End Class
