' Two independent helpers live here: a column comparer that sorts ListView rows by one sub-item's
' text, and a module that asks a file server for file details in batches and turns them into
' delimited strings. BatchFStatExList calls CometDB.BatchFStatEx repeatedly into one reused byte
' buffer, decodes a header and fixed-size records with the little-endian ExtractBuff helpers, and
' appends one string per recognised file to the caller's array. Each call's header names the file
' to continue from, and the loop stops once that name comes back empty.
Option Strict Off
Option Explicit On

imports System.windows.forms
Imports System

Namespace galrania
''' <summary>
''' Used as a ListView sorter: one instance holds one column and one direction, and rows lacking
''' that column sort as if their text were empty.
''' </summary>
Friend Class ListViewComparer
    Implements IComparer
    Private m_ColumnNumber As Integer
    Private m_SortOrder As SortOrder

    Public Sub New(ByVal column_number As Integer, ByVal sort_order As SortOrder)
        m_ColumnNumber = column_number
        m_SortOrder = sort_order
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim item_x As ListViewItem = x
        Dim item_y As ListViewItem = y

        ' Get the sub-item values.
        Dim string_x As String
        If item_x.SubItems.Count <= m_ColumnNumber Then
            string_x = ""
        Else
            string_x = item_x.SubItems(m_ColumnNumber).Text
        End If

        Dim string_y As String
        If item_y.SubItems.Count <= m_ColumnNumber Then
            string_y = ""
        Else
            string_y = item_y.SubItems(m_ColumnNumber).Text
        End If

        ' Compare them.
        If m_SortOrder = SortOrder.Ascending Then
            ' String.Compare is culture-sensitive, so numbers and dates in a column sort as text;
            ' "10" sorts before "9".
            Return String.Compare(string_x, string_y)
        Else
            ' Descending order swaps the arguments rather than negating the result.
            Return String.Compare(string_y, string_x)
        End If
    End Function
End Class

Friend Module BatchFstatEx
    ' http://www.comet-intershop.com/documentation/docs/c_2/function/BatchFStatEx_pg.htm

    '
    ' The BatchFStatEx method returns information of about the temporary, inprogress enquiry file from the 
    ' File Server for consumption by Interface. The List of Files (in UCDOS) is returned from the File Server. 
    ' BatchFStatEx enables the transfer of multiple file information to be piped through to Interface.
    '

    Private Structure Batch_FstatEx_Info
        Dim RecCount As Integer
        Dim RecSize As Integer
        ''' <summary>
        ''' The continuation name takes up as many characters as the pKeyFileSize offset value, and
        ''' it is read back with that same length at header offset 8.
        ''' </summary>
        <VBFixedString(pKeyFileSize)> Dim NextFile As String
    End Structure

    ''' <summary>
    ''' Byte offsets of fields inside one file record, counted from the record's start (NxtPos);
    ''' only some of them are read below.
    ''' </summary>
    Private Const pFileType As Integer = 0
    Private Const pFlags As Integer = 4
    Private Const pUserCount As Integer = 8
    Private Const pExtractCount As Integer = 12
    Private Const pRecordSize As Integer = 16
    Private Const pKeySize As Integer = 20
    Private Const pDataFileSize As Integer = 24
    Private Const pKeyFileSize As Integer = 28
    Private Const pCreateStamp As Integer = 32
    Private Const pUpdateStamp As Integer = 40
    Private Const pAccessStamp As Integer = 48
    Private Const pAttributes As Integer = 56
    Private Const pDirName As Integer = 60
    Private Const pFileName As Integer = 64
    Private Const pLibFile As Integer = 80
    Private Const pLibOffset As Integer = 92
    Private Const pObjSourceFile As Integer = 96
    Private Const pObjVersion As Integer = 112
    Private Const pKeyPosition As Integer = 116

    ''' <summary>
    ''' Returns how many entries were filled. FileArr is grown in steps of ten, so its upper bound
    ''' is usually above the count and callers must use the return value. Any error shows two
    ''' message boxes and returns 0.
    ''' </summary>
    Function BatchFStatExList(ByRef CometDB As CometLib.CometFiles, ByVal WorkDir As String, ByVal SearchFile As String, ByRef FileArr() As String, ByRef ProgressBar As Object) As Integer
        On Error GoTo Batch_FstatEx_Start

        Dim Batch_FstatEx As Batch_FstatEx_Info

        Dim CallStatus As Integer
        Dim Data As Byte()
        Dim HeaderLen As Object
        Dim NxtPos As Integer
        Dim RecCount As Integer
        Dim I As Integer
        Dim RecType As String
        Dim RecName As String
        Dim RecSize As Long
        Dim RecDate As String
        Dim FetchFile As String
        Dim MultiRec As Boolean

        MultiRec = False
        ' The progress bar is late-bound and only driven when it is already visible on entry.
        If ProgressBar IsNot Nothing Then
            If ProgressBar.Visible Then MultiRec = True
        End If

Batch_FstatEx_Start:
        On Error GoTo Batch_FstatEx_Error

        ' Records begin right after the header, so the structure's size serves as the first
        ' record's offset.
        HeaderLen = Len(Batch_FstatEx)

        FetchFile = SearchFile
        ' A single buffer is reused for every batch; each call overwrites it.
        ReDim Data(8000)
        RecCount = 0

        If MultiRec Then
            ProgressBar.Visible = True
            ProgressBar.Minimum = 0
            ProgressBar.Maximum = 100
            ProgressBar.Value = 0
            ProgressBar.Step = 1
        End If

        Do
            CallStatus = CometDB.BatchFStatEx(FetchFile, WorkDir, Data)

            Batch_FstatEx.RecCount = ExtractBuff_Integer(Data, 0)
            Batch_FstatEx.RecSize = ExtractBuff_Integer(Data, 4)
            ' Because the header's next-file name is fed back as the search name, each call
            ' resumes where the previous batch ended.
            Batch_FstatEx.NextFile = ExtractBuff_String(Data, 8, pKeyFileSize)
            FetchFile = Batch_FstatEx.NextFile
            NxtPos = HeaderLen

            For I = 1 To Batch_FstatEx.RecCount
                RecType = ExtractBuff_FileType(Data, NxtPos + pFileType)

                ' Unknown type codes leave RecType as Nothing, which equals "" in VB, so such
                ' records are skipped but still advance NxtPos.
                If Not RecType = "" Then
                    RecName = ExtractBuff_String(Data, NxtPos + pFileName, 13)
                    RecSize = ExtractBuff_Integer(Data, NxtPos + pDataFileSize)
                    ' For keyed and "Ext" files the reported size is the data file size plus the
                    ' key file size.
                    If RecType = "Key" Or RecType = "Ext" Then
                        RecSize += ExtractBuff_Integer(Data, NxtPos + pKeyFileSize)
                    End If
                    RecDate = ExtractBuff_Date(Data, NxtPos + pUpdateStamp)

                    ' Grows before each tenth entry: at count 0 the upper bound becomes 10, at
                    ' count 10 it becomes 20, keeping earlier entries.
                    If RecCount Mod 10 = 0 Then ReDim Preserve FileArr(RecCount + 10)
                    ' Fields are joined with the ÿ character; Str adds a leading space to
                    ' non-negative sizes, e.g. " 10000".
                    FileArr(RecCount) = RecName & "ÿ" & RecType & "ÿ" & Str(RecSize) & "ÿ" & RecDate
                    RecCount += 1
                End If

                NxtPos += Batch_FstatEx.RecSize
            Next I

            If MultiRec Then
                ' The bar advances one step per batch and wraps to 0 at 100, so it shows activity
                ' rather than real progress.
                If ProgressBar.Value >= ProgressBar.Maximum Then ProgressBar.Value = 0
                ProgressBar.PerformStep()
            End If
        Loop While Not FetchFile = ""

        BatchFStatExList = RecCount
        Exit Function

        '= = = = = = = = = = = = = = = = = =

Batch_FstatEx_Error:
        MsgBox(Err.Description, , "File Server unable to perform BatchFStatEx")
        MsgBox("BatchFStatEx Error: " & CometDB.GetLastErrorString())

        BatchFStatExList = 0
        Exit Function

    End Function

    Private Function ExtractBuff_Byte(ByVal Data() As Byte, ByVal Offset As Integer)
        ExtractBuff_Byte = Data(Offset)
    End Function

    ''' <summary>
    ''' Reads four bytes little-endian by walking from the highest byte down: bytes 10 27 00 00
    ''' (hex) give 0x2710 = 10000.
    ''' </summary>
    Private Function ExtractBuff_Integer(ByVal Data() As Byte, ByVal Offset As Integer)
        Dim Value As Integer
        Dim I As Integer
        Value = 0
        For I = Offset + 3 To Offset Step -1
            Value = Value * 256 + Data(I)
        Next I
        ExtractBuff_Integer = Value
    End Function

    Private Function ExtractBuff_FileType(ByVal Data() As Byte, ByVal Offset As Integer)
        Dim RecType As String

        ' Codes other than the seven listed fall through and return Nothing.
        Select Case CInt(ExtractBuff_Byte(Data, Offset))
            Case 1
                RecType = "Seq"
            Case 2
                RecType = "Con"
            Case 4
                RecType = "Key"
            Case 36
                RecType = "Ext"
            Case 8
                RecType = "Txt"
            Case 80
                RecType = "IB"
            Case 16
                RecType = "Qic"
        End Select
        ExtractBuff_FileType = RecType
    End Function

    Private Function ExtractBuff_Date(ByVal Data() As Byte, ByVal Offset As Integer)
        Dim DateInt As Integer
        Dim Day As String
        Dim Month As String
        Dim Year As String
        Dim Hour As String
        Dim Minute As String
        Dim Second As String
        Dim Num As Integer

        DateInt = ExtractBuff_Integer(Data, Offset)

        ' The first integer is a packed date: day in bits 0–4, month in bits 5–8, years since 1980
        ' from bit 9 up; the year is not zero-padded.
        Num = DateInt And 31
        Day = Num.ToString
        If Len(Day) < 2 Then Day = "0" & Day

        Num = DateInt >> 5 And 15
        Month = Num.ToString
        If Len(Month) < 2 Then Month = "0" & Month

        Num = DateInt >> 9
        Num = Num + 1980
        Year = Num.ToString

        ' The second integer is a packed time with seconds in two-second units: 28074 gives hour
        ' 13, minute 45, and 10×2 = 20 seconds, so "13:45:20".
        DateInt = ExtractBuff_Integer(Data, Offset + 4)

        Num = DateInt And 31
        Num = Num * 2
        Second = Num.ToString
        If Len(Second) < 2 Then Second = "0" & Second

        Num = DateInt >> 5 And 63
        Minute = Num.ToString
        If Len(Minute) < 2 Then Minute = "0" & Minute

        Num = DateInt >> 11
        Hour = Num.ToString
        If Len(Hour) < 2 Then Hour = "0" & Hour

        ' Output is month/day/year followed by the time, whatever the machine's locale.
        ExtractBuff_Date = Month & "/" & Day & "/" & Year & " " & Hour & ":" & Minute & ":" & Second
    End Function

    Private Function ExtractBuff_String(ByVal Data() As Byte, ByVal Offset As Integer, ByVal FieldLen As Integer)
        Dim I As Integer
        Dim Value As String

        ' Reads at most FieldLen bytes and stops at the first zero byte; a leading zero returns
        ' Nothing, which the batch loop treats as an empty next-file name.
        For I = 0 To FieldLen - 1
            If Data(Offset + I) = 0 Then Exit For
            Value = Value & Chr(Data(Offset + I))
        Next I
        ExtractBuff_String = Value
    End Function

End Module
End Namespace
