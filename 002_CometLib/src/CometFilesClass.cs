/*
 * Declares a managed wrapper for a COM class. Because it is marked ComImport with a fixed Guid,
 * creating it makes the runtime activate the registered COM object. Every member is an extern
 * InternalCall with no managed body, so each call is forwarded through the implemented interfaces
 * to that object, with strings carried as BSTRs and object arguments as VARIANTs.
 * ClassInterfaceType.None stops a class interface from being generated, and ComSourceInterfaces
 * names _ICometEvents as the outgoing event interface in its null-delimited, double-null-ended
 * list. This part declares no fields, so state kept between calls lives in the COM object.
 */
namespace CometLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("41FF1E66-8778-42D0-B964-BC7634163106"), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("CometLib._ICometEvents\0\0"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport]
    public partial class CometFilesClass : ICometFiles, CometFiles, _ICometEvents_Event
    {
        /// <summary>
        /// None of these members sets PreserveSig, so a failing HRESULT from the COM object is
        /// thrown as an exception, and the declared return type is the method's retval. Here the
        /// Optional and DefaultParameterValue pairs let callers drop the last three arguments,
        /// which then arrive as TaskID -1, DirCount 50 and FileCount 0x33, that is 51. So
        /// Initialize("X") sends the same values as Initialize("X", -1, 50, 51).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        public virtual extern void Initialize([In, MarshalAs(UnmanagedType.BStr)] string ClientID, [In, Optional, DefaultParameterValue(-1)] int TaskID, [In, Optional, DefaultParameterValue(50)] int DirCount, [In, Optional, DefaultParameterValue(0x33)] int FileCount);
        /// <summary>
        /// With no parameters and a void result, a failure here can only surface as an exception
        /// raised from the HRESULT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        public virtual extern void Terminate();
        /// <summary>
        /// The returned BSTR is copied into a new managed string and then freed by the marshaler,
        /// so the caller owns only the managed copy.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetCometExcpString([In] int Excp);
        /// <summary>
        /// Takes no arguments, so everything in the returned text is produced on the COM side of
        /// this instance.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetLastErrorString();
        /// <summary>
        /// FHidden keeps this member out of type library browsers, but it stays callable from
        /// managed code and through DispId 8. The same holds for every other member carrying that
        /// flag.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(8), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern bool DosErase([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// Returns a plain int rather than a bool. Callers have to read the integer result
        /// themselves, since no exception is raised unless the HRESULT reports failure.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(9), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern int DosOpen([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In] int Access);
        /// <summary>
        /// Attribute order does not matter: FHidden listed before DispId here has the same effect
        /// as in the neighbouring members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(10)]
        public virtual extern int DosCreate([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In] int Attributes);
        /// <summary>
        /// Takes one int Handle and reports the result as a bool, which in COM interop is marshaled
        /// as a VARIANT_BOOL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(11), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern bool DosClose([In] int Handle);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(12), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern bool DosCommit([In] int Handle);
        /// <summary>
        /// Offset and Method are both 32-bit ints, so an offset beyond int.MaxValue cannot be
        /// expressed through this signature.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(13), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern int DosSeek([In] int Handle, [In] int Offset, [In] int Method);
        /// <summary>
        /// Buffer is an out BSTR, so nothing the caller holds is sent. The object allocates the
        /// string, the marshaler copies it into a new managed string and frees the BSTR. BuffLength
        /// is a separate int that this declaration does not tie to the string's length.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(14), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern int DosRead([In] int Handle, [MarshalAs(UnmanagedType.BStr)] out string Buffer, [In] int BuffLength);
        /// <summary>
        /// When BuffLength is omitted it is sent as -1. Buffer travels in as a BSTR copy, so the
        /// caller's string is not changed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(15), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern int DosWrite([In] int Handle, [In, MarshalAs(UnmanagedType.BStr)] string Buffer, [In, Optional, DefaultParameterValue(-1)] int BuffLength);
        /// <summary>
        /// Hands back two ints from one call: one as the return value and one through the out
        /// parameter KeyHandle.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x10)]
        public virtual extern int GetDosHandles([In] int Lun, out int KeyHandle);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x11)]
        public virtual extern int GetFileType([In] int Lun);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x12)]
        public virtual extern int GetRecordSize([In] int Lun);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x13)]
        public virtual extern int GetKeySize([In] int Lun);
        /// <summary>
        /// DispIds in this class mix decimal and hex literals. Here 20 equals 0x14, so the sequence
        /// runs 0x13, 20, 0x15 without a break.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(20)]
        public virtual extern bool Open([In] int Lun, [In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.BStr)] string Directory);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x15)]
        public virtual extern bool Erase([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.BStr)] string Directory);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x16)]
        public virtual extern bool Rename([In, MarshalAs(UnmanagedType.BStr)] string FromFileName, [In, MarshalAs(UnmanagedType.BStr)] string FromDirectory, [In, MarshalAs(UnmanagedType.BStr)] string ToFileName, [In, MarshalAs(UnmanagedType.BStr)] string ToDirectory);
        /// <summary>
        /// KeySize has no [In] attribute, but a by-value int is marshaled only into the call
        /// anyway. CreateKeyedFileEx has the same shape plus KeyPosition.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x17)]
        public virtual extern bool CreateKeyedFile([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.BStr)] string Directory, [In] int RecordSize, int KeySize);
        /// <summary>
        /// FillChar is passed as a whole BSTR string, not a char, so its length is not limited by
        /// the signature.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x18), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern bool CreateContigFile([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.BStr)] string Directory, [In] int RecordSize, [In, MarshalAs(UnmanagedType.BStr)] string FillChar, [In] int NumRecords);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19)]
        public virtual extern bool CreateSequentialFile([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.BStr)] string Directory, [In] int RecordSize);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1a)]
        public virtual extern bool CreateTextFile([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.BStr)] string Directory, [In] int RecordSize);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1b), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern bool CreateObjectFile([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.BStr)] string Directory);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1c)]
        public virtual extern bool Close([In] int Lun);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d)]
        public virtual extern bool BeginFile([In] int Lun);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(30)]
        public virtual extern bool EndFile([In] int Lun);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1f)]
        public virtual extern bool Forward([In] int Lun);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x20)]
        public virtual extern bool Reverse([In] int Lun);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x21)]
        public virtual extern bool LockFile([In] int Lun);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x22)]
        public virtual extern bool UnlockFile([In] int Lun);
        /// <summary>
        /// NextKey, PrevKey, FirstKey and LastKey each take only the Lun and return a BSTR. Any
        /// position they depend on is held by the COM object between calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x23)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string NextKey([In] int Lun);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x24)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string PrevKey([In] int Lun);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x25)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FirstKey([In] int Lun);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x26)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string LastKey([In] int Lun);
        /// <summary>
        /// Key is sent as a BSTR, unlike the VARIANT RecordKey taken by Position, Write, Inquire,
        /// Read and Extract.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x27)]
        public virtual extern bool Delete([In] int Lun, [MarshalAs(UnmanagedType.BStr), In] string Key);
        /// <summary>
        /// RecordKey is an object marshaled as UnmanagedType.Struct, that is a VARIANT. The caller
        /// may pass a string, a number or another VARIANT-compatible value, and the marshaler picks
        /// the VARIANT type from the runtime type of the object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(40)]
        public virtual extern bool Position([In] int Lun, [MarshalAs(UnmanagedType.Struct), In] object RecordKey);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x29)]
        public virtual extern bool Write([In] int Lun, [MarshalAs(UnmanagedType.Struct), In] object RecordKey);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2a)]
        public virtual extern bool WriteNext([In] int Lun);
        /// <summary>
        /// Insert and ReWrite take RecordKey as a BStr string, so, unlike Write, a non-string key
        /// must be converted before the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2b)]
        public virtual extern bool Insert([In] int Lun, [MarshalAs(UnmanagedType.BStr), In] string RecordKey);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2c)]
        public virtual extern bool ReWrite([In] int Lun, [In, MarshalAs(UnmanagedType.BStr)] string RecordKey);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2d)]
        public virtual extern bool Inquire([In] int Lun, [MarshalAs(UnmanagedType.Struct), In] object RecordKey);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2e)]
        public virtual extern bool InquireNext([In] int Lun);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2f)]
        public virtual extern bool Read([In] int Lun, [MarshalAs(UnmanagedType.Struct), In] object RecordKey);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x30)]
        public virtual extern bool ReadNext([In] int Lun);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x31)]
        public virtual extern bool Extract([In] int Lun, [MarshalAs(UnmanagedType.Struct), In] object RecordKey);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(50)]
        public virtual extern bool ExtractNext([In] int Lun);
        /// <summary>
        /// The result is marshaled as IUnknown and reaches managed code as an object wrapper. The
        /// caller must cast it to a COM interface, or use late binding, before using it. KeyStatus
        /// returns the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x33)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public virtual extern object FileStatus([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.BStr)] string Directory);
        /// <summary>
        /// Dab is an int passed alongside two BSTRs. UnAccess, WatchQDirAdd and DabStat take the
        /// same int type for Dab.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x34), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern bool Access([In] int Dab, [In, MarshalAs(UnmanagedType.BStr)] string Directory, [In, MarshalAs(UnmanagedType.BStr)] string Path);
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x35)]
        public virtual extern bool UnAccess([In] int Dab);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x36)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string DabStat([In] int Dab, [MarshalAs(UnmanagedType.BStr)] out string Path);
        /// <summary>
        /// Returns nothing, so the only failure signal is an exception from the HRESULT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x37)]
        public virtual extern void PutRecField([In] int Lun, [In, MarshalAs(UnmanagedType.BStr)] string FieldData, [In] int FieldPosition, [In] int FieldLength);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x38)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetRecField([In] int Lun, [In] int FieldPosition, [In] int FieldLength);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x39)]
        public virtual extern bool WriteInit([In] int Lun);
        /// <summary>
        /// Both StrNumToIB and IBToStrNum pass and return plain BSTR strings. Any binary content
        /// inside them travels as the characters of a managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3a)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string StrNumToIB([In, MarshalAs(UnmanagedType.BStr)] string StrNum, [In] int Length, [In] int Precision);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3b)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string IBToStrNum([In, MarshalAs(UnmanagedType.BStr)] string IBStrNum);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(60)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetProfileName();
        /// <summary>
        /// Three results come back from one call: the returned string, the out Flags int and the
        /// out Path string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3d)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string DirStat([In] int Dir, out int Flags, [MarshalAs(UnmanagedType.BStr)] out string Path);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3e)]
        public virtual extern bool ClearFile([In] int Lun);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3f)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string Path([In, MarshalAs(UnmanagedType.BStr)] string Dir);
        /// <summary>
        /// ServerInfo, ServerInfoEx, DirServerInfo and PathServerInfo all return a string plus out
        /// values. ServerInfo takes a server number and has only Flags and Address, while the Ex
        /// form adds MinorVersion and MajorVersion.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x40)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string ServerInfo([In] int ServerNo, out int Flags, [MarshalAs(UnmanagedType.BStr)] out string Address);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x41)]
        public virtual extern bool ServerSnapshot([In] int Lun);
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x42)]
        public virtual extern bool RunNotify([In] int RunType, [In, MarshalAs(UnmanagedType.BStr)] string RunProgram);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x43), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern bool Exit();
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x44)]
        public virtual extern bool WatchQDirAdd([In] int Dab);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x45), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void WatchQDirClear();
        /// <summary>
        /// Enable is a by-value bool, which COM interop marshals as a VARIANT_BOOL, so true arrives
        /// as -1 and false as 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(70), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void WatchQDirEnable([In] bool Enable);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x47)]
        public virtual extern bool CreateKeyedFileEx([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.BStr)] string Directory, [In] int RecordSize, int KeySize, int KeyPosition);
        /// <summary>
        /// The int result and the out MinorVersion make up the two halves of the reported value.
        /// GetCfamVersion uses the same pattern.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x48)]
        public virtual extern int GetCometVersion(out int MinorVersion);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4a)]
        public virtual extern int GetCfamVersion(out int MinorVersion);
        /// <summary>
        /// Date and Time come back as two separate ints through out parameters, and DosSetFileTime
        /// sends them back in the same form.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4b)]
        public virtual extern bool DosGetFileTime([In] int Handle, out int Date, out int Time);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4c)]
        public virtual extern bool DosSetFileTime([In] int Handle, [In] int Date, [In] int Time);
        /// <summary>
        /// Buffer is an out BSTR allocated by the object, while BuffLength is only an int passed
        /// in. The int result is separate from the string that comes back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4d)]
        public virtual extern int BatchFStat([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.BStr)] string Directory, [MarshalAs(UnmanagedType.BStr)] out string Buffer, [In] int BuffLength);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4e)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string DirServerInfo([In, MarshalAs(UnmanagedType.BStr)] string Dir, out int Flags, out int MinorVersion, out int MajorVersion, [MarshalAs(UnmanagedType.BStr)] out string Address);
        /// <summary>
        /// Takes the same defaults as Initialize, with TaskID -1, DirCount 50 and FileCount 51 when
        /// omitted, plus a required ConnectStr placed second. Its DispId is 0x4f, that is 79.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4f)]
        public virtual extern void Initialize2([In, MarshalAs(UnmanagedType.BStr)] string ClientID, [In, MarshalAs(UnmanagedType.BStr)] string ConnectStr, [In, Optional, DefaultParameterValue(-1)] int TaskID, [In, Optional, DefaultParameterValue(50)] int DirCount, [In, Optional, DefaultParameterValue(0x33)] int FileCount);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(80)]
        public virtual extern int BatchDStat([In] int Index, [MarshalAs(UnmanagedType.BStr)] out string Buffer, [In] int BuffLength);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x51)]
        public virtual extern void ClearDabs();
        /// <summary>
        /// Returns an int and fills Buffer with an out string. FindNextFile and FindClose take an
        /// int Handle of the same type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x52)]
        public virtual extern int FindFirstFile([In, MarshalAs(UnmanagedType.BStr)] string FileName, [MarshalAs(UnmanagedType.BStr)] out string Buffer);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x53)]
        public virtual extern bool FindNextFile([In] int Handle, [MarshalAs(UnmanagedType.BStr)] out string Buffer);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x54)]
        public virtual extern bool FindClose([In] int Handle);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x55)]
        public virtual extern bool CreateDirectory([In, MarshalAs(UnmanagedType.BStr)] string DirectoryName);
        /// <summary>
        /// The three times are passed as BSTR strings rather than numbers, so their format is
        /// whatever the COM object parses.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x56)]
        public virtual extern bool SetFileTime([In] int Handle, [In, MarshalAs(UnmanagedType.BStr)] string CreateTime, [In, MarshalAs(UnmanagedType.BStr)] string AccessTime, [In, MarshalAs(UnmanagedType.BStr)] string WriteTime);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x57)]
        public virtual extern int GetFileAttributes([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x58)]
        public virtual extern bool SetFileAttributes([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In] int Attributes);
        /// <summary>
        /// All flag and mode arguments are signed 32-bit ints. A value above int.MaxValue must be
        /// passed with an unchecked cast, for example unchecked((int)0x80000000) becomes
        /// -2147483648.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x59)]
        public virtual extern int CreateFile([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In] int dwAccess, [In] int dwShare, [In] int dwCreateDisp, [In] int dwFlagsAndAttr);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(90)]
        public virtual extern bool CloseHandle([In] int Handle);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x5b)]
        public virtual extern bool MoveFile([In, MarshalAs(UnmanagedType.BStr)] string ExistingFileName, [In, MarshalAs(UnmanagedType.BStr)] string NewFileName);
        /// <summary>
        /// FailIfExists is a by-value bool, sent as a VARIANT_BOOL like the other bool parameters
        /// in this class.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x5c)]
        public virtual extern bool CopyFile([In, MarshalAs(UnmanagedType.BStr)] string FromFileName, [In, MarshalAs(UnmanagedType.BStr)] string ToFileName, [In] bool FailIfExists);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x5d)]
        public virtual extern bool DeleteFile([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x5e)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string PathServerInfo([In, MarshalAs(UnmanagedType.BStr)] string Path, out int Flags, out int MinorVersion, out int MajorVersion, [MarshalAs(UnmanagedType.BStr)] out string Address);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x5f)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string ServerInfoEx([In] int ServerNo, out int Flags, out int MinorVersion, out int MajorVersion, [MarshalAs(UnmanagedType.BStr)] out string Address);
        /// <summary>
        /// Takes a Lun and an int Index and returns an IUnknown wrapper typed as object, in the
        /// same way FileStatus does.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public virtual extern object KeyStatus([In] int Lun, [In] int Index);
        /// <summary>
        /// CreateSubKey and OpenKey both take a KeyName BSTR alongside the file name and directory
        /// strings.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x61)]
        public virtual extern bool CreateSubKey([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.BStr)] string Directory, [In] int KeySize, [In] int KeyPosition, [In, MarshalAs(UnmanagedType.BStr)] string KeyName);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x62)]
        public virtual extern bool OpenKey([In] int Lun, [In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.BStr)] string Directory, [In, MarshalAs(UnmanagedType.BStr)] string KeyName);
        /// <summary>
        /// pArray is passed by reference as a SAFEARRAY in both directions. The object may replace
        /// or resize it, so after the call the caller must read pArray again rather than keep the
        /// old array reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x63)]
        public virtual extern int BatchFStatEx([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.BStr)] string Directory, [In, Out] ref Array pArray);
    }
}
