Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Threading

''' <summary>
''' Starts galrania.Form1 as the program does, on a Comet system in a temporary folder, and
''' reaches its controls by name.
''' </summary>
Public Class FormDriver
    Implements IDisposable

    <DllImport("__Internal")>
    Private Shared Function mono_runtime_set_main_args(ByVal argc As Integer, ByVal argv As String()) As Integer
    End Function

    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "galrania-" & Guid.NewGuid().ToString("N"))
    Public Form As galrania.Form1

    ''' <summary>
    ''' A local system with directories MAIN and WORK, and a host "testhost" whose session
    ''' file CA7 names partitions PA1 and PB2.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Local("MAIN"))
        Directory.CreateDirectory(Local("WORK"))
        Directory.CreateDirectory(Host("part1"))
        Directory.CreateDirectory(Host("part2"))
        File.WriteAllText(Host("CA7"), "PA1part1" & vbLf & "PB2part2" & vbLf)
        Environment.SetEnvironmentVariable("COMET_LOCAL", Path.Combine(Root, "local"))
        Environment.SetEnvironmentVariable("COMET_HOSTS", Path.Combine(Root, "hosts"))
    End Sub

    Public Function Local(ByVal ParamArray parts As String()) As String
        Return Path.Combine(Root, "local", Path.Combine(parts))
    End Function

    Public Function Host(ByVal ParamArray parts As String()) As String
        Return Path.Combine(Root, "hosts", "testhost", Path.Combine(parts))
    End Function

    ''' <summary>
    ''' Writes a Comet file: its QDIR line and its DOS files (name suffix, then contents).
    ''' </summary>
    Public Shared Sub PutFile(ByVal dir As String, ByVal qdirLine As String, ByVal ParamArray dosFiles As String())
        File.AppendAllText(Path.Combine(dir, "QDIR"), qdirLine & vbLf)
        Dim name As String = qdirLine.Split(" "c)(0)
        For i As Integer = 0 To dosFiles.Length - 1 Step 2
            File.WriteAllText(Path.Combine(dir, name & dosFiles(i)), dosFiles(i + 1))
        Next
    End Sub

    ''' <summary>
    ''' Shows the form started as "App.exe /NET:testhost /S:7" and waits for both logins.
    ''' </summary>
    Public Sub Start()
        ' A control touched from another thread throws, as it does under a debugger.
        Control.CheckForIllegalCrossThreadCalls = True
        mono_runtime_set_main_args(3, New String() {"App.exe", "/NET:testhost", "/S:7"})
        Form = New galrania.Form1()
        Form.Show()
        WaitFor(Function() Combo(1).Text = "Select" AndAlso Combo(2).Text = "Select")
    End Sub

    Public Shared Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim limit As DateTime = DateTime.Now.AddSeconds(20)
        Do Until done()
            If DateTime.Now > limit Then Throw New TimeoutException()
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    Public Function Named(Of T As System.Windows.Forms.Control)(ByVal name As String) As T
        Return CType(Form.Controls(name), T)
    End Function

    Public Function Combo(ByVal side As Integer) As ComboBox
        Return Named(Of ComboBox)("ComboBox" & side)
    End Function

    Public Function List(ByVal side As Integer) As ListView
        Return Named(Of ListView)("FileList" & side)
    End Function

    Public Sub ChooseDir(ByVal side As Integer, ByVal name As String)
        Combo(side).SelectedIndex = Combo(side).Items.IndexOf(name)
    End Sub

    ''' <summary>
    ''' Each row of a list as "name|type|size|modified".
    ''' </summary>
    Public Function Rows(ByVal side As Integer) As String()
        Return List(side).Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray()
    End Function

    Public Sub SelectAll(ByVal side As Integer)
        For Each item As ListViewItem In List(side).Items
            item.Selected = True
        Next
    End Sub

    Public Sub Click(ByVal button As String)
        Named(Of Button)(button).PerformClick()
    End Sub

    ''' <summary>
    ''' Hands the form a WM_DROPFILES message for the list, with a drop block naming the files.
    ''' </summary>
    Public Sub Drop(ByVal side As Integer, ByVal ParamArray files As String())
        Dim names As Byte() = Encoding.Default.GetBytes(String.Join(vbNullChar, files) & vbNullChar & vbNullChar)
        Dim block As IntPtr = Marshal.AllocHGlobal(20 + names.Length)
        Marshal.Copy(BitConverter.GetBytes(20).Concat(New Byte(15) {}).Concat(names).ToArray(), 0, block, 20 + names.Length)
        Dim message As Message = Message.Create(List(side).Handle, galrania.Form1.WM_DROPFILES, block, IntPtr.Zero)
        Assert.True(Form.PreFilterMessage(message))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Form IsNot Nothing Then Form.Dispose()
        Directory.Delete(Root, True)
    End Sub
End Class
