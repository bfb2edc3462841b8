Imports System.IO
Imports System.Text
Imports System.Threading 'To handle the threads.
Imports System.Reflection
Imports System.runtime.InteropServices
Imports Microsoft.Win32
Imports CometLib

' This program allows you to get files from CometNet files from your Primos to your
' Comet Anywhere Host file system, or you can simply copy files from Comet Anywhere
' to your Comet Anywhere Host and rename them as you would like.  You can simply
' drag files on large windows from your fireview to your file system or Comet T:
' You can copy with drag, even though traditional file managers support only copy with
' Shift Pressed during the drag.


Namespace galrania
Public Class Form1
    Implements IMessageFilter

    'ComAnywareHostfs
    Dim myDir(50) As String 'List of Partition Names
    Dim myPath(50) As String  'List of Partition Actual Directories for NT
    Dim caDir(50) As String 'List of Partition Names
    Dim caPath(50) As String 'List of Partition Actual Directories for NT
    Dim my As CometFiles = New CometFiles
    Dim ca As CometFiles = New CometFiles

    'FileCopy
    Dim clFrom As CometFiles        'ClassLibrary From
    Dim clTo As CometFiles          'classlibrary to
    Dim FromDir As String           'directory to copy from
    Dim Todir As String             'directory to copy to
    Dim isCancel As Boolean         'used to signal the cancel button on a copy or move.
    ''' <summary>
    ''' Stays Nothing until the first column click.
    ''' </summary>
    Dim FileList1_SortingColumn As ColumnHeader
    Dim FileList2_SortingColumn As ColumnHeader

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    'Receive the files dropped on the file lists.
    Application.AddMessageFilter(Me)
  End Sub

#Region " Initialisation"

  Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Here you populate the lists with your starting files.

    ' Begin Login and populate file lists
    Dim t1 As Thread   ' Declare thread.
    ' The local login runs on a second thread while caLogin runs on this one, so both connections
    ' are made at the same time. myLogin hands its control changes to this thread with the
    ' controls' Invoke.
    t1 = New Thread(AddressOf Me.myLogin) 'Create thread.
    t1.Start()

    caLogin()
  End Sub

#Region "Populate my from CometFiles using InfoStar Library"
  Sub myLogin()
    Dim a As Integer
    On Error GoTo DabError

    my.Initialize("ca", -1, 50, 51)
    For a = 0 To 49
      ' Empty slots stay in the arrays but not in the combo, so a myDir index is a partition slot,
      ' not a combo position.
      myDir(a) = my.DabStat(a, myPath(a))
      If myDir(a) <> "" Then ComboBox1.Invoke(New Func(Of Object, Integer)(AddressOf ComboBox1.Items.Add), myDir(a))
    Next a
    On Error Resume Next    'used to make sure form is active for Label Errors
    Label6.Invoke(New Action(Of Control, String)(AddressOf SetText), Label6, my.GetProfileName())
    ComboBox1.Invoke(New Action(Of Control, String)(AddressOf SetText), ComboBox1, "Select")  'populates the first path.
    Exit Sub
DabError:
    ' Retry re-runs the failing statement. Cancel ends the whole process.
    If MsgBox("Error connecting to your local Comet System, make sure Comet is loaded and click Retry. Click Cancel to exit.", MsgBoxStyle.RetryCancel, "Is Comet Loaded?") = MsgBoxResult.Retry Then
      ' Resume statement resumes at the line that caused the error
      Resume
    End If
    ' User chose Cancel.
    End
  End Sub

  ' myLogin sets control texts through Invoke, so this runs on the thread that owns the control.
  Private Sub SetText(ByVal target As Control, ByVal text As String)
    target.Text = text
  End Sub
#End Region

#Region "Populate ca from CometNet Using CometFiles"
  Sub caLogin()
    'Note - this reads the connection switches from the command line.

    Dim ii As Integer
    Dim switches As String
    Dim pos As Integer
    Dim host As String
    Dim tempsession As String
    Dim partitions As Integer

    'Declare command line to CometAnyware session
    switches = Command()
    switches = Trim(switches)

    ' The placeholder still has the "/NET:" and "/S:" form, so the parse below runs on it.
    If switches = "" Then
      switches = "/NET:YourIpAddress /S:YourSessionNumber"
    End If

    'Is the program started with a host and a session?
    If (Strings.Left(switches, 5) = "/NET:") Then
      ' Strips the five characters of "/NET:".
      host = Mid(switches, 6)
      pos = InStr(host, "/S:")
      If pos <> 0 Then
        'build project session when started from CometAnywhere 
        tempsession = "CA" & Mid(host, pos + 3)
        ' Worked example: for switches "/NET:myhost /S:5", host is "myhost /S:5" and pos is 8, so
        ' Left(host, 6) gives "myhost". This assumes exactly one character between the host and "/S:".
        host = Strings.Left(host, pos - 2)

        ' Access my project CometAnywhere
        On Error GoTo caError
        ca.Initialize2("ca", host, -1, 50, 51)

        On Error Resume Next    'used to make sure form is active for Label Errors
        Label7.Text = host      'just to let us know where we are connected.

        'You will get a list of your partitions by opening  CometAnywhere session.
        'This works just like other partitions on upper comets, just open them.
        'but be sure to open them in a partion
        'Open Project Session, I know this is a hack.
        If ca.Open(1, tempsession, "") = False Then
          MsgBox("Could not open partition file " & tempsession)
          End
        End If

        ' partitions counts only the records stored, so caDir and caPath stay filled from 0 to
        ' partitions-1 for the Access loop below.
        For ii = 0 To 49
          If (ca.ReadNext(1) = False) Then Exit For
          caDir(partitions) = ca.GetRecField(1, 0, 3)
          caPath(partitions) = RTrim(ca.GetRecField(1, 3, 254))
          ComboBox2.Items.Add(caDir(partitions))
          partitions = partitions + 1
        Next ii

        ' Close Project Session when connected from CometAnywhere
        ca.Close(1)

        ' access partitions on CometAnywhere Host by opening them.
        ca.ClearDabs()
        Dim bb As Integer
        ' Index bb matches the order the names were read from the session file.
        For bb = 0 To partitions - 1
          ca.Access(bb, caDir(bb), caPath(bb))
        Next bb
        ComboBox2.Text = "Select"
        Exit Sub
      End If
    End If
    ' Switches without "/NET:" and "/S:" name no host or session, so there is nothing to retry.
    MsgBox("No CometAnywhere Host and session in the switches " & switches & ". Start with /NET:host /S:session.")
    End
caError:
    If MsgBox("Error connecting to Your CometAnywhere Host, make sure you have a session open on the CometAnywhere Host and click Retry. Click Cancel to exit.", MsgBoxStyle.RetryCancel, "Is Comet Loaded?") = MsgBoxResult.Retry Then
      ' Resume statement resumes at the line that caused the error
      Resume
    End If
    ' User chose Cancel.
    End

  End Sub
#End Region


#End Region

#Region " Comet Import Public Section "

  Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
    PopulateFileList(my, FileList1, FileList2, ComboBox1, Label1)
    'must be specified due to new version
    DragAcceptFiles(FileList1.Handle, True)
  End Sub

  Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
    PopulateFileList(ca, FileList2, FileList1, ComboBox2, Label2)
    'must be specified due to new version
    DragAcceptFiles(FileList2.Handle, True)
  End Sub


  Private Sub PopulateFileList(ByRef cl As CometFiles, ByRef mylist As Object, ByRef otherlist As Object, ByRef combo As Object, ByRef label As Object)
    ' This function populates the file list when the partition changed.
    Dim files() As String  'dataset for member list
    Dim filecount As Integer
    Dim ii As Integer
    Dim listitem As ListViewItem  'used to populate list
    Dim beginpos As Integer       'used to show how progress in operation 

    'label.text shows the records as they are read.

    'clear label and update it.
    label.text = ""     'clear the label
    label.update() 'refresh the label


    combo.update() 'makes sure the right directory is shown.


    ' From here on, failures are ignored. This lets the combo and buttons below be re-enabled even
    ' when listing fails.
    On Error Resume Next
    Button3.Focus()  'make sure the form is active.
    mylist.Items.Clear()  'back in readall


    'get files from my
    combo.Enabled = False
    filecount = BatchFstatEx.BatchFStatExList(cl, combo.Text, "", files, ProgressBar1)

    label.Text = CStr(filecount) & " Files"   'shows a file count in a nice visable label
    label.update() 'need to update or won't show immediately, but very fast (two tenths of a second) 
    ProgressBar1.Value = 0 'initialize the progress bar

    'if there is no files, just activate the combo box again.
    If filecount <> 0 Then
      For ii = 0 To filecount - 1
        ' From a string
        Dim str As String
        str = files(ii)  'get next "100rectest...  654C-001362    Normal"

        'Parse into string array 
        Dim delim As Char, strArray() As String
        delim = ChrW(255)  'see the y with umlaut on the num keypad
        ' Each record splits into name, type, size and modified. These match the four column
        ' headers.
        strArray = str.Split(delim)

        ' build list view item.  3 sub items and a main text
        listitem = New ListViewItem(strArray(0))
        listitem.SubItems.Add(strArray(1))
        listitem.SubItems.Add(strArray(2))
        listitem.SubItems.Add(strArray(3))

        'add listview item
        mylist.Items.Add(listitem)

        ' The bar steps once per 10 listed files and restarts from 0 at 100, so it shows activity,
        ' not a fraction done.
        If ii Mod 10 = 0 Then
          If ProgressBar1.Value = 100 Then ProgressBar1.Value = 0
          ProgressBar1.PerformStep()
        End If
      Next ii

    End If
    mylist.update() 'list done, just refresh the listview so the files will show
    ProgressBar1.Value = 0 'reset progress bar
    combo.Enabled = True  'reset combo box

    'make sure buttons 1,2,5 and 6 are correctly enabled
    If FileList1.SelectedItems.Count = 0 Then
      Button1.Enabled = False
      Button6.Enabled = False
    Else
      Button1.Enabled = True
      Button6.Enabled = True
    End If
    If FileList2.SelectedItems.Count = 0 Then
      Button2.Enabled = False
      Button5.Enabled = False
    Else
      Button2.Enabled = True
      Button5.Enabled = True
    End If

  End Sub

#End Region

#Region " Select File Tasking "

  Private Sub FileList1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileList1.SelectedIndexChanged

    If FileList1.SelectedItems.Count = 0 Then
      Button1.Enabled = False
      Button6.Enabled = False
    Else
      ' Copying needs a partition chosen on the other side, since "Select" is the placeholder set
      ' after login. Delete needs only a selection.
      If ComboBox2.Text <> "Select" Then Button1.Enabled = True
      Button6.Enabled = True
    End If

  End Sub

  Private Sub FileList2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileList2.SelectedIndexChanged
    If FileList2.SelectedItems.Count = 0 Then
      Button2.Enabled = False
      Button5.Enabled = False
    Else
      If ComboBox1.Text <> "Select" Then Button2.Enabled = True
      Button5.Enabled = True
    End If

  End Sub


#End Region

#Region " Manage Copy "

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    Dim ret As Boolean

    ' caCopyFile, MakeSubKeys and DOSCopyit read clFrom, clTo, FromDir and Todir from these
    ' fields. They must be set before the call.
    clFrom = my
    clTo = ca
    FromDir = ComboBox1.Text
    Todir = ComboBox2.Text

    ret = caCopyFile(FileList1)

    If ret = True Then
      PopulateFileList(ca, FileList2, FileList1, ComboBox2, Label2)
    End If

  End Sub

  Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    Dim ret As Boolean

    ' Same fields as Button1, with the direction reversed.
    clFrom = ca
    clTo = my
    FromDir = ComboBox2.Text
    Todir = ComboBox1.Text

    ret = caCopyFile(FileList2)

    If ret = True Then
      Button2.Enabled = False
      PopulateFileList(my, FileList1, FileList2, ComboBox1, Label1)
    End If

  End Sub

  Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
    isCancel = True     'This cases the function to exit.
  End Sub

  Private Function caCopyFile(ByRef filelistfrom As ListView) As Boolean
    ' This will copy the file from one computer to another.  This routine will copy sequential, text, keyed, and 
    ' object file types all together.
    Dim fstat
    Dim filename As String   'Name of each file in list
    Dim fromdabpath As String  'The full path of the Dab on the current computer
    Dim todabpath As String  'full path of Dab on selected computer

    Dim fileno As Integer        'count
    Dim keymember As String      'keymember of the keyed file
    Dim keyno As Integer         'count of number of keys in file
    Dim selectedIndices As ListView.SelectedIndexCollection
    Dim filetype As Long
    Dim numberofkeys As Integer  'number of sub keys in a CometFiles keyed file


    isCancel = False     'set cancel to false.
    Button3.Focus()  'Some computers won't process the event until the object has focus.

    fromdabpath = clFrom.Path(FromDir)
    todabpath = clTo.Path(Todir)
    'go through the highlighted files.
    selectedIndices = filelistfrom.SelectedIndices
    For Each fileno In selectedIndices
      'get file from mylist

      filename = filelistfrom.Items(fileno).Text

      'get status feedback on the file
      fstat = clFrom.FileStatus(filename, FromDir)
      filetype = fstat.FileType

      'delete file from todir if present
      clTo.Erase(filename, Todir)

      'define which type of file is is and how to copy what it is.
      Select Case filetype

        Case 1  '"Sequential"
          If clTo.CreateSequentialFile(filename, Todir, fstat.RecordSize) = False Then
            MsgBox("SequentialCreate error " & clTo.LastError & " for file " & filename)
          End If

        Case 8  ' "Text" 
          If clTo.CreateTextFile(filename, Todir, fstat.RecordSize) = False Then
            MsgBox("TextCreate error " & clTo.LastError & " for file " & filename)
          End If
        Case 4 ' "Keyed"
          If clTo.CreateKeyedFile(filename, Todir, fstat.RecordSize, fstat.KeySize) = False Then
            MsgBox("KeyedCreate error " & clTo.LastError & " for file " & filename)
          End If
        Case 36 ' CometFiles extended keyed file type
          If clTo.CreateKeyedFileEx(filename, Todir, fstat.RecordSize, fstat.KeySize, fstat.keyposition) = False Then
            MsgBox("KeyedCreate error " & clTo.LastError & " for file " & filename)
          Else
            ' For type 36, this count decides how many .Inn files are copied below.
            numberofkeys = MakeSubKeys(filename, Todir)
          End If

        Case 80, 16 'Object Type files or directory type (80) or unformatted record with no declared size (16)
          If clTo.CreateObjectFile(filename, Todir) = False Then
            MsgBox("ObjectCreate error " & clTo.LastError & " for file " & filename)
          End If

      End Select

      'Since we are using the label for record processing (data record vs. prime record as  
      'in infostar) set it to the new value before processing for better performance.
      FileNameLabel1.Text = filename
      FileNameLabel1.Update() 'used so fileNameLabel can be updated with next in list

      ' Copy main file
      ' Keyed files with no record size have no main file to copy.
      If Not (filetype = 4 And fstat.recordsize = 0) Then
        If (filetype = 80 Or filetype = 16) Then 'removes old object file name bug
          ' Object and directory files are stored with a .OBJ suffix, but are created above under
          ' the bare name. Only the byte copy uses the suffix.
          filename = filename & ".OBJ"
        End If
        DOSCopyit(filename, fromdabpath, todabpath)

      End If

      ' copy all the subkey files
      If (filetype = 4 Or filetype = 36) Then
        ' do not update the file name, this is a sub file.
        FileNameLabel1.Text = filename & ".I00"
        FileNameLabel1.Update()
        DOSCopyit(filename & ".I00", fromdabpath, todabpath)
        ' do all overloaded sub keys in a filename.Inn format
        If filetype = 36 Then
          ' Worked example: key 1 gives ".I01" and key 12 gives ".I12". MakeSubKeys returns at
          ' most 99, so the suffix stays two digits.
          For keyno = 1 To numberofkeys
            ' do all subkeys in a filename.Inn format
            keymember = CStr(keyno)
            keymember = keymember.PadLeft(2, "0"c)
            keymember = ".I" & keymember
            FileNameLabel1.Text = filename & keymember
            FileNameLabel1.Update()
            DOSCopyit(filename & keymember, fromdabpath, todabpath)
          Next
        End If
      End If

      'if processing is canceled then exit.
      filelistfrom.Items(fileno).Selected = False
      filelistfrom.Update() 'used so fileNameLabel can be updated with next in list
      ' Cancel is checked only after a whole file and all its subkey files are done. A cancelled
      ' file is never left half copied by this loop.
      If isCancel = True Then
        Exit For
      End If

    Next fileno

    ' short output of results here
    ProgressBar1.Value = 0 'reset progress bar
    FileNameLabel1.Text = "Files Copied"
    FileNameLabel1.Update()

    ' Every path returns True, including after Cancel, so callers always reload the target list.
    Return True

  End Function
#End Region

#Region " Comet Files "
  Private Function MakeSubKeys(ByRef file As String, ByRef dir As String) As Integer
    'Reads the key information of the source keyed file.
    'Sets up a Comet Files Keyed file so that it can handle the indexed information.
    Dim keystat
    Dim keyno As Integer ' the count of the number of keys in file.
    Dim keymember As String
    Dim keyval As Integer
    Dim keypos As Integer


    On Error GoTo ErrHand
    'open the main file from path and if so then add subfiles
    clFrom.Close(2)
    clFrom.Open(2, file, FromDir)

    'Cycle through sub files until no more.
    For keyno = 1 To 99 'Up to 99 keys, may need tot expand in the future.
      keystat = clFrom.KeyStatus(2, keyno)
      keyval = keystat.KeySize
      keypos = keystat.KeyPosition
      keymember = keystat.KeyName
      If clTo.CreateSubKey(file, Todir, keyval, keypos, keymember) = False Then
        GoTo ErrHand
      End If
    Next
    ' Keeps the count at 99 when the loop ran through every key.
    keyno = 100
ErrHand:
    'now that all the sub keys have been loaded, close the keys.

    clFrom.Close(2)

    ' Returns the number of subkeys created. If key k fails, the result is k-1. If all 99 succeed,
    ' keyno is 100 and the result is 99. An error raised for key k also lands here and returns
    ' k-1.
    Return keyno - 1
  End Function
#End Region

#Region "DOSCopy Comet Files"
  Private Sub DOSCopyit(ByVal file, ByVal frompath, ByVal topath)
    'This routine copies the files in blocks of 8000 bytes.
    Dim buffer As String
    Dim intFromfile As Integer
    Dim intToFile As Integer
    Dim readrecsize As Long
    Dim filesize As Integer
    Dim returncode As Integer

    intFromfile = clFrom.DosOpen(frompath + "\" + file, 0)
    intToFile = clTo.DosOpen(topath + "\" + file, 66)


    filesize = clFrom.DosSeek(intFromfile, 0, 2) 'returns the file size

    ' Rewinds after the size seek. Without it, the first read would start at end of file.
    clFrom.DosSeek(intFromfile, 0, 0)  'puts pointer at the beginning for the file.


    'define progress bar size in DOS file as bytes
    ProgressBar1.Visible = True 'used to turn progress bar off in live screen
    ProgressBar1.Minimum = 0
    ' One step is taken per 8000-byte block, starting at 1. For 20000 bytes, 20000/8000+1 = 3.5,
    ' which CInt rounds to 4, and three reads take the bar from 1 to 4. PerformStep never passes
    ' Maximum.
    ProgressBar1.Maximum = CInt(filesize / 8000 + 1)
    ProgressBar1.Value = 1
    ProgressBar1.Step = 1

    Do
      'read and write next record
      readrecsize = clFrom.DosRead(intFromfile, buffer, 8000)
      Try
        clTo.DosWrite(intToFile, buffer, readrecsize)
      Catch
        returncode = clTo.LastError
        MsgBox("excp= " & returncode)   'dummy routine to get error code.
      End Try

      ProgressBar1.PerformStep()

      'keep window alive.
      Application.DoEvents()
    Loop While readrecsize = 8000

    clFrom.DosClose(intFromfile)
    clTo.DosClose(intToFile)
  End Sub
#End Region

#Region " Close Button "

  Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

    ActiveForm.Visible = False 'close should not be necessary, but just in case

    'close Comet Object links
    my.Terminate() 'close comet object at end
    ' Both links are ended before End stops the process.
    ca.Terminate() 'close comet object at end
    my = Nothing
    ca = Nothing

    End

  End Sub

#End Region

#Region " Delete Button "

  Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
    Dim ret As Boolean

    ' The combo is re-enabled by PopulateFileList after the reload.
    ComboBox1.Enabled = False    'refresh comboboox
    ret = DeleteFiles(my, FileList1, ComboBox1.Text)
    If ret = True Then PopulateFileList(my, FileList1, FileList2, ComboBox1, Label1)

  End Sub

  Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
    Dim ret As Boolean

    ComboBox2.Enabled = False    'refresh comboboox
    ret = DeleteFiles(ca, FileList2, ComboBox2.Text)
    If ret = True Then PopulateFileList(ca, FileList2, FileList1, ComboBox2, Label2)

  End Sub

  Private Function DeleteFiles(ByVal cl As CometFiles, ByRef filelistfrom As Object, ByRef Dir As String) As Boolean
    ' This will delete selected files from a passed comet link and directory
    ' This is either my or ca on this program.
    Dim FileIndex As Integer     'used for itteration
    Dim filename As String   'Name of each file in list
    Dim selectedIndices As System.Windows.Forms.ListView.SelectedIndexCollection
    Dim countSelected As Integer

    ' Make sure something is highlighted by finding out if one or more is highlighted
    selectedIndices = filelistfrom.SelectedIndices
    countSelected = selectedIndices.Count
    ' Returning False skips the caller's reload.
    If countSelected = 0 Then Return False

    isCancel = False     'set cancel to false.
    Button3.Focus()  'Some computers won't process the event until the object has focus.


    'set the progress bar ready to go as erase can take some time
    ProgressBar1.Visible = True 'used to turn progress bar off in live screen
    ProgressBar1.Minimum = 0
    ProgressBar1.Maximum = countSelected
    ' Starts at 1 with one step per file. PerformStep stops at Maximum.
    ProgressBar1.Value = 1
    ProgressBar1.Step = 1

    'go through the highlighted files.
    For Each FileIndex In selectedIndices
      'get file from mylist
      filename = CStr(filelistfrom.Items(FileIndex).Text)

      'let the screen know what is going on?
      FileNameLabel1.Text = "Deleting " & filename
      FileNameLabel1.Update()

      cl.Erase(filename, Dir)  'delete the file

      ProgressBar1.PerformStep() 'Show progress of number of files deleted in progress bar

      ' Lets the Cancel click run between deletes.
      Application.DoEvents()  'keep windows message queue processing (cancel button).
      If isCancel = True Then
        Exit For
      End If
    Next FileIndex

    ' short output of results here
    FileNameLabel1.Text = "Files Deleted"
    FileNameLabel1.Update()
    ProgressBar1.Value = 0 'reset progress bar

    Return True

  End Function


#End Region


#Region " ColumnSort"

  'Sort FileList1 by left click
  Private Sub FileList1_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles FileList1.ColumnClick
    FileView_ColumSort(FileList1, FileList1_SortingColumn, e)

  End Sub

  'Sort FileList2 by left click
  Private Sub FileList2_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles FileList2.ColumnClick
    FileView_ColumSort(FileList2, FileList2_SortingColumn, e)

  End Sub

  Private Sub FileView_ColumSort(ByRef FileView As ListView, ByRef m_SortingColumn As ColumnHeader, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
    'Determine whether the same column is clicked.
    'Set the SortingColumn property to the new column
    'clicked.

    'Get the new sorting column.
    Dim new_sorting_column As ColumnHeader = FileView.Columns(e.Column)

    'Figure out the new sorting order.
    Dim sort_order As SortOrder
    ' First sort on this list.
    If (m_SortingColumn Is Nothing) Then
      ' New Column
      sort_order = SortOrder.Ascending
    Else
      If (new_sorting_column.Equals(m_SortingColumn)) Then
        ' Same column.
        If m_SortingColumn.Text.StartsWith("> ") Then
          sort_order = SortOrder.Descending
        Else
          sort_order = SortOrder.Ascending
        End If
      Else
        ' New column.
        sort_order = SortOrder.Ascending
      End If

      ' Remove the old sort indicator.
      m_SortingColumn.Text = ((m_SortingColumn.Text.Substring(2)))
    End If

    ' Display the new sort order.
    m_SortingColumn = new_sorting_column
    If (sort_order = SortOrder.Ascending) Then
      m_SortingColumn.Text = ("> " & m_SortingColumn.Text)
    Else
      m_SortingColumn.Text = ("< " & m_SortingColumn.Text)
    End If

    ' Create a comparer.
    FileView.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)

    ' Sort.
    FileView.Sort()

  End Sub


#End Region


#Region "Drag & Drop (no opening a file on desktop to double window start)"

  ''' <summary>
  ''' The message filter sees messages for every window of the application. m.HWnd tells which list
  ''' received the drop.
  ''' </summary>
  Public Const WM_DROPFILES As Integer = &H233
  Private Declare Function DragAcceptFiles Lib "shell32.dll" (ByVal hwnd As IntPtr, ByVal accept As Boolean) As Long
  Private Declare Function DragQueryFile Lib "shell32.dll" (ByVal hdrop As IntPtr, ByVal ifile As Int32, ByVal fname As System.Text.StringBuilder, ByVal fnsize As Int32) As Int32
  Private Declare Sub DragFinish Lib "Shell32.dll" (ByVal hdrop As IntPtr)

  Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
    ' A file has been dropped on the form
    Dim FileIndex As Integer
    Dim FileName As String
    Dim PosLastBackslash As Integer
    Dim FileCount As Integer
    Dim FromPath As String

    If m.Msg = WM_DROPFILES Then
      'Figure out how many files were dropped
      FileCount = DragQueryFile(m.WParam, -1, Nothing, 0)

      'Process them one by one
      For FileIndex = 0 To FileCount
        Dim DroppedFile As New System.Text.StringBuilder(256)
        DragQueryFile(m.WParam, FileIndex, DroppedFile, 256) 'Get file name
        ' A query that yields no name is skipped.
        If DroppedFile.Length > 0 Then
          ' Worked example: for "C:\data\ABC.TXT", the last backslash is at 7. Mid from 9 gives
          ' "ABC.TXT", and Left 8 gives "C:\data\".
          PosLastBackslash = DroppedFile.ToString.LastIndexOf("\")
          ' get file name
          FileName = Mid(DroppedFile.ToString, PosLastBackslash + 2)
          ' get path
          FromPath = DroppedFile.ToString
          FromPath = Strings.Left(FromPath, PosLastBackslash + 1)

          ' HandleDroppedFiles reads clTo and Todir from these fields, so they are set before the
          ' call.
          If m.HWnd.Equals(FileList1.Handle) Then
            ' move the file to the left.
            clTo = my
            Todir = ComboBox1.Text
            HandleDroppedFiles(FileName, FromPath, my.Path(Todir) & "\")

          End If

          If m.HWnd.Equals(FileList2.Handle) Then
            ' move the file to the right.
            clTo = ca
            Todir = ComboBox2.Text
            HandleDroppedFiles(FileName, FromPath, ca.Path(Todir))

          End If

        End If
      Next FileIndex

      ' UPDATE LISTS
      ' Reinitialize progress bar
      ProgressBar1.Value = 0 'reset progress bar
      FileNameLabel1.Text = "Files Copied"
      FileNameLabel1.Update()

      If m.HWnd.Equals(FileList1.Handle) Then
        PopulateFileList(my, FileList1, FileList2, ComboBox1, Label1)

      End If

      ' UPDATE LISTS
      If m.HWnd.Equals(FileList2.Handle) Then
        PopulateFileList(ca, FileList2, FileList1, ComboBox2, Label2)
      End If

      'Finish up
      DragFinish(m.WParam)

      ' True consumes the drop message. All other messages pass through.
      Return True
    Else
      Return False
    End If
  End Function

#Region "Handle Dropped Files"
  Sub HandleDroppedFiles(ByVal file, ByVal frompath, ByVal topath)
    ' Code tweaked to account for other types of files (sub files to infostar and 
    ' unformatted sequential).

    Dim keyval As Integer   ' size of the key portion of the file.
    Dim extension As String 'ext name of DOS file.

    'Handle text file types.
    Dim basename As String    'these values should always be text, not real.

    If Strings.Left(file, 4) = "QDIR" Then Exit Sub

    ' make sure we are reading from mylist.
    clFrom = my

    'Initialize the progress bar
    ProgressBar1.Value = 0
    FileNameLabel1.Text = file
    FileNameLabel1.Update()

    ' Figure out what kind of file it is and get direct copy to the DOS level with Windows 
    '(elimiates the need to convert formats that alrwady are compatible.)

    'Since windows does not have the file type, we need to take the type directly from the 
    'file name in Windows.
    ' get the extension of the file name, with its dot - this is assumed to be the format
    ' extension in DOS.
    extension = Path.GetExtension(file).ToLower()

    If extension = ".obj" Then  'this is an object file type.
      ' For "PROG.OBJ", the object file is created as "PROG", while the bytes go to "PROG.OBJ",
      ' matching caCopyFile.
      basename = Strings.Left(file, file.LastIndexOf("."))
      clTo.Erase(basename, Todir)
      clTo.CreateObjectFile(basename, Todir)
      DOSCopyit(file, frompath, topath)
      Exit Sub
    End If
    If Strings.Left(extension, 2) = ".i" Then 'this is a keyed file
      On Error GoTo CopyAsText
      ' ".i05" gives 5 and is refused. A suffix like ".idx" fails CInt and falls through to be
      ' copied as text.
      keyval = CInt(Mid(extension, 3))
      'temp setting for keyed file, don't handle it for now.
      MsgBox("Cannot handle keyed files")
      Exit Sub
CopyAsText:
      'Sub file names that do not have all numbers are copied as text files.
      On Error GoTo 0 'reset error trapping (close "on error")
    End If

    'This is a Prime text file with xxx standard prime line numbers
    ' possible line numbers have to be removed.

    'clTo is set to copy direction right or left on calling routine.
    clTo.Erase(file, Todir)
    clTo.CreateTextFile(file, Todir, 8000) ' text is always 8k or more
    DOSCopyit(file, frompath, topath)

  End Sub
#End Region

#End Region

End Class
End Namespace
