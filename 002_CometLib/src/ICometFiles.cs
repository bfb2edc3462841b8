/*
 * Declares a COM interface that .NET code calls through a runtime callable wrapper. Each method is
 * marked InternalCall and has no managed body, so every call is forwarded to the COM object behind
 * the Guid-identified interface. Strings cross as BSTRs, object parameters marked Struct cross as
 * VARIANTs, and two methods hand back IUnknown pointers wrapped as objects. No method carries
 * PreserveSig, so a failing HRESULT becomes a .NET exception and each declared return value is the
 * method's retval. No InterfaceTypeAttribute is given, so the interface is treated as dual: vtable
 * slots follow declaration order after the seven IUnknown and IDispatch slots, and reordering,
 * inserting or removing members shifts every early-bound slot below the change.
 */
namespace CometLib {
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// FDual and FDispatchable let the interface be called through its vtable or through
    /// IDispatch, and FNonExtensible means late-bound callers cannot add members at run time.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDual)]
    [System.Runtime.InteropServices.GuidAttribute("182D6784-4EDA-402A-8023-E554EC1E5760")]
    [System.Runtime.InteropServices.ComImport()]
    public interface ICometFiles {
        
        /// <summary>
        /// From C# only ClientID has to be passed, because the compiler fills the other arguments
        /// from these defaults at each call site. Initialize(id) therefore sends TaskID -1,
        /// DirCount 50 and FileCount 51, and a changed default reaches a caller only once that
        /// caller is recompiled. InAttribute on the by-value ints restates the one-way flow they
        /// already have.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Initialize([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ClientID, [System.Runtime.InteropServices.InAttribute()] int TaskID = -1, [System.Runtime.InteropServices.InAttribute()] int DirCount = 50, [System.Runtime.InteropServices.InAttribute()] int FileCount = 51);
        
        /// <summary>
        /// Returns nothing, so a failure reaches the caller as an exception raised from the
        /// object's HRESULT rather than as a value to check.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Terminate();
        
        /// <summary>
        /// Takes an int code and returns a BSTR, which the marshaler copies into a new managed
        /// string and then frees. The caller has nothing to release.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetCometExcpString([System.Runtime.InteropServices.InAttribute()] int Excp);
        
        /// <summary>
        /// Takes no arguments, so its result depends on whatever the COM side supplies at the
        /// moment of the call, copied from a BSTR into a managed string.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetLastErrorString();
        
        /// <summary>
        /// FHidden hides this method from type-library browsers but still lets callers use it, and
        /// the same holds for every member that carries this flag.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool DosErase([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// Returns a plain int. DosClose, DosCommit, DosSeek, DosRead, DosWrite, DosGetFileTime and
        /// DosSetFileTime each take an int named Handle, and nothing in the types ties them
        /// together, so passing the wrong int still compiles.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int DosOpen([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] int Access);
        
        /// <summary>
        /// Has the same shape as DosOpen, with an int Attributes in place of Access. A null C#
        /// FileName crosses as a null BSTR rather than an empty one.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int DosCreate([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] int Attributes);
        
        /// <summary>
        /// The bool result of a COM interface method is marshaled by default as a VARIANT_BOOL, so
        /// any nonzero value from the object arrives as true.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool DosClose([System.Runtime.InteropServices.InAttribute()] int Handle);
        
        /// <summary>
        /// Takes only the int Handle, and its bool result is converted from a VARIANT_BOOL like the
        /// other bool members.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool DosCommit([System.Runtime.InteropServices.InAttribute()] int Handle);
        
        /// <summary>
        /// Offset and the returned int are 32-bit, so positions beyond int.MaxValue (2,147,483,647)
        /// cannot be expressed through this signature. Method is passed across unchanged as an int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int DosSeek([System.Runtime.InteropServices.InAttribute()] int Handle, [System.Runtime.InteropServices.InAttribute()] int Offset, [System.Runtime.InteropServices.InAttribute()] int Method);
        
        /// <summary>
        /// Buffer is an out BSTR that the object allocates, and the marshaler copies it into a
        /// managed string and then frees it. BuffLength is therefore a number sent across, not the
        /// size of a caller-owned buffer.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int DosRead([System.Runtime.InteropServices.InAttribute()] int Handle, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Buffer, [System.Runtime.InteropServices.InAttribute()] int BuffLength);
        
        /// <summary>
        /// BuffLength defaults to -1, so DosWrite(h, s) compiles to DosWrite(h, s, -1). Passing an
        /// explicit length sends that number instead.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int DosWrite([System.Runtime.InteropServices.InAttribute()] int Handle, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Buffer, [System.Runtime.InteropServices.InAttribute()] int BuffLength = -1);
        
        /// <summary>
        /// Yields two ints, one as the return value and one through the out KeyHandle. The caller
        /// does not need to initialize KeyHandle before the call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetDosHandles([System.Runtime.InteropServices.InAttribute()] int Lun, out int KeyHandle);
        
        /// <summary>
        /// Takes only an int Lun, the same parameter type that Open, OpenKey, Close and the record
        /// methods take first. The result is a plain int with no enum type, so its meaning is set
        /// on the COM side.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetFileType([System.Runtime.InteropServices.InAttribute()] int Lun);
        
        /// <summary>
        /// Returns a plain int for the given Lun. CreateKeyedFile, CreateSequentialFile,
        /// CreateTextFile and CreateContigFile each take an int RecordSize.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(18)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetRecordSize([System.Runtime.InteropServices.InAttribute()] int Lun);
        
        /// <summary>
        /// Returns a plain int for the given Lun. CreateKeyedFile, CreateKeyedFileEx and
        /// CreateSubKey each take an int KeySize.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(19)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetKeySize([System.Runtime.InteropServices.InAttribute()] int Lun);
        
        /// <summary>
        /// The caller supplies Lun as an input rather than receiving it back, so the caller has to
        /// keep track of which Lun values it uses. FileName and Directory travel as two separate
        /// BSTRs rather than as one path.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(20)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool Open([System.Runtime.InteropServices.InAttribute()] int Lun, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Directory);
        
        /// <summary>
        /// Takes no Lun and names the file by the same FileName and Directory pair that Open uses.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(21)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool Erase([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Directory);
        
        /// <summary>
        /// Takes four BSTRs in from-then-to order. All four are strings, so the compiler cannot
        /// catch a swapped pair, which would reverse the rename.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(22)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool Rename([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FromFileName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FromDirectory, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ToFileName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ToDirectory);
        
        /// <summary>
        /// KeySize has no InAttribute while the other parameters do. For a by-value int this
        /// changes nothing in marshaling, since by-value arguments flow in only.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(23)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool CreateKeyedFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Directory, [System.Runtime.InteropServices.InAttribute()] int RecordSize, int KeySize);
        
        /// <summary>
        /// FillChar is marshaled as a BSTR string, not a char, and NumRecords is a separate int
        /// from RecordSize. A caller that multiplies them in int arithmetic, for example 600,000 ×
        /// 4,096 = 2,457,600,000, overflows int.MaxValue and needs long for that product.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(24)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool CreateContigFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Directory, [System.Runtime.InteropServices.InAttribute()] int RecordSize, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FillChar, [System.Runtime.InteropServices.InAttribute()] int NumRecords);
        
        /// <summary>
        /// Has the same three parameters in the same order as CreateTextFile, so the method called,
        /// and with it the DispId and vtable slot, is all that tells the two apart.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool CreateSequentialFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Directory, [System.Runtime.InteropServices.InAttribute()] int RecordSize);
        
        /// <summary>
        /// Takes FileName, Directory and RecordSize, matching CreateSequentialFile parameter for
        /// parameter.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(26)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool CreateTextFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Directory, [System.Runtime.InteropServices.InAttribute()] int RecordSize);
        
        /// <summary>
        /// Unlike the other Create*File methods, it takes no RecordSize, only FileName and
        /// Directory.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(27)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool CreateObjectFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Directory);
        
        /// <summary>
        /// Takes only an int Lun, the same parameter type that Open and OpenKey receive first.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(28)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool Close([System.Runtime.InteropServices.InAttribute()] int Lun);
        
        /// <summary>
        /// BeginFile, EndFile, Forward and Reverse share one shape: a Lun in and a VARIANT_BOOL
        /// out. A false result comes back as a value, while a failing HRESULT becomes an exception,
        /// so callers need to handle both outcomes.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(29)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool BeginFile([System.Runtime.InteropServices.InAttribute()] int Lun);
        
        [System.Runtime.InteropServices.DispIdAttribute(30)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool EndFile([System.Runtime.InteropServices.InAttribute()] int Lun);
        
        [System.Runtime.InteropServices.DispIdAttribute(31)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool Forward([System.Runtime.InteropServices.InAttribute()] int Lun);
        
        [System.Runtime.InteropServices.DispIdAttribute(32)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool Reverse([System.Runtime.InteropServices.InAttribute()] int Lun);
        
        /// <summary>
        /// Has a counterpart, UnlockFile, with the same signature, and the interface does not tie
        /// the two calls together. An exception thrown between them leaves UnlockFile uncalled
        /// unless the caller wraps the work in try/finally.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(33)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool LockFile([System.Runtime.InteropServices.InAttribute()] int Lun);
        
        [System.Runtime.InteropServices.DispIdAttribute(34)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool UnlockFile([System.Runtime.InteropServices.InAttribute()] int Lun);
        
        /// <summary>
        /// NextKey, PrevKey, FirstKey and LastKey each return a BSTR copied into a managed string.
        /// A null BSTR from the object arrives as a null string, so callers that compare keys
        /// should allow for null.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(35)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string NextKey([System.Runtime.InteropServices.InAttribute()] int Lun);
        
        [System.Runtime.InteropServices.DispIdAttribute(36)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string PrevKey([System.Runtime.InteropServices.InAttribute()] int Lun);
        
        [System.Runtime.InteropServices.DispIdAttribute(37)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string FirstKey([System.Runtime.InteropServices.InAttribute()] int Lun);
        
        [System.Runtime.InteropServices.DispIdAttribute(38)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string LastKey([System.Runtime.InteropServices.InAttribute()] int Lun);
        
        /// <summary>
        /// Key is a BSTR here, as in Insert and ReWrite. Position, Write, Inquire, Read and Extract
        /// instead take RecordKey as a VARIANT.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(39)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool Delete([System.Runtime.InteropServices.InAttribute()] int Lun, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Key);
        
        /// <summary>
        /// RecordKey is an object marshaled as UnmanagedType.Struct, which is a VARIANT, so its
        /// .NET type picks the VARIANT type. A string becomes VT_BSTR, an int VT_I4, a double
        /// VT_R8, DBNull VT_NULL and null VT_EMPTY. Passing 5 and passing "5" therefore send
        /// different VARIANTs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(40)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool Position([System.Runtime.InteropServices.InAttribute()] int Lun, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object RecordKey);
        
        /// <summary>
        /// Takes a VARIANT key like Position, but carries no record data among its parameters. Only
        /// the Lun and the key cross the boundary.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(41)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool Write([System.Runtime.InteropServices.InAttribute()] int Lun, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object RecordKey);
        
        /// <summary>
        /// Takes no key, only the Lun, and returns a VARIANT_BOOL.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(42)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool WriteNext([System.Runtime.InteropServices.InAttribute()] int Lun);
        
        /// <summary>
        /// RecordKey is a BSTR here, so unlike with Write, an int key has to be turned into a
        /// string by the caller before the call. A null string is sent as a null BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(43)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool Insert([System.Runtime.InteropServices.InAttribute()] int Lun, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string RecordKey);
        
        /// <summary>
        /// Shares Insert's Lun-plus-BSTR-key signature, so only the method chosen distinguishes the
        /// two calls.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(44)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool ReWrite([System.Runtime.InteropServices.InAttribute()] int Lun, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string RecordKey);
        
        /// <summary>
        /// Inquire, Read and Extract use the same VARIANT key marshaling as Position. Each also has
        /// a ...Next form that takes only a Lun.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(45)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool Inquire([System.Runtime.InteropServices.InAttribute()] int Lun, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object RecordKey);
        
        [System.Runtime.InteropServices.DispIdAttribute(46)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool InquireNext([System.Runtime.InteropServices.InAttribute()] int Lun);
        
        [System.Runtime.InteropServices.DispIdAttribute(47)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool Read([System.Runtime.InteropServices.InAttribute()] int Lun, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object RecordKey);
        
        [System.Runtime.InteropServices.DispIdAttribute(48)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool ReadNext([System.Runtime.InteropServices.InAttribute()] int Lun);
        
        [System.Runtime.InteropServices.DispIdAttribute(49)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool Extract([System.Runtime.InteropServices.InAttribute()] int Lun, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object RecordKey);
        
        [System.Runtime.InteropServices.DispIdAttribute(50)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool ExtractNext([System.Runtime.InteropServices.InAttribute()] int Lun);
        
        /// <summary>
        /// The return is marshaled as IUnknown, so the caller gets a runtime callable wrapper typed
        /// as object. It must be cast to an imported interface or used through dynamic, and
        /// Marshal.ReleaseComObject can release it before garbage collection would.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(51)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)]
        object FileStatus([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Directory);
        
        /// <summary>
        /// Dab is an int the caller supplies, sent with two BSTRs. UnAccess, DabStat and
        /// WatchQDirAdd take an int of the same name.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(52)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool Access([System.Runtime.InteropServices.InAttribute()] int Dab, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Directory, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Path);
        
        [System.Runtime.InteropServices.DispIdAttribute(53)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool UnAccess([System.Runtime.InteropServices.InAttribute()] int Dab);
        
        /// <summary>
        /// Returns one BSTR and also fills the out Path with another. The COM side allocates both,
        /// and the marshaler frees each after copying it into a managed string.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(54)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string DabStat([System.Runtime.InteropServices.InAttribute()] int Dab, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Path);
        
        /// <summary>
        /// Returns nothing, so a rejected field reaches the caller as an exception from the HRESULT
        /// rather than as a value. FieldData and FieldLength are passed independently, so the
        /// string's Length and FieldLength need not agree.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(55)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void PutRecField([System.Runtime.InteropServices.InAttribute()] int Lun, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FieldData, [System.Runtime.InteropServices.InAttribute()] int FieldPosition, [System.Runtime.InteropServices.InAttribute()] int FieldLength);
        
        /// <summary>
        /// Shares the FieldPosition and FieldLength parameters, in that order, with PutRecField.
        /// The field comes back as a BSTR copied into a managed string.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(56)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetRecField([System.Runtime.InteropServices.InAttribute()] int Lun, [System.Runtime.InteropServices.InAttribute()] int FieldPosition, [System.Runtime.InteropServices.InAttribute()] int FieldLength);
        
        /// <summary>
        /// Takes only a Lun and returns a VARIANT_BOOL, like the other per-Lun calls.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(57)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool WriteInit([System.Runtime.InteropServices.InAttribute()] int Lun);
        
        /// <summary>
        /// StrNum goes in as text, and Length and Precision as ints. The result is a string, which
        /// matches the string parameter IBStrNum that IBToStrNum takes.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(58)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string StrNumToIB([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string StrNum, [System.Runtime.InteropServices.InAttribute()] int Length, [System.Runtime.InteropServices.InAttribute()] int Precision);
        
        [System.Runtime.InteropServices.DispIdAttribute(59)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string IBToStrNum([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string IBStrNum);
        
        /// <summary>
        /// Takes no arguments and returns a BSTR copied into a managed string.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(60)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetProfileName();
        
        /// <summary>
        /// Returns a BSTR and sets two outs, an int Flags and a BSTR Path. Flags is a raw int, so
        /// any bit tests on it are left to the caller.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(61)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string DirStat([System.Runtime.InteropServices.InAttribute()] int Dir, out int Flags, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Path);
        
        [System.Runtime.InteropServices.DispIdAttribute(62)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool ClearFile([System.Runtime.InteropServices.InAttribute()] int Lun);
        
        /// <summary>
        /// Dir is a string here, whereas DirStat's Dir is an int, so the same variable cannot be
        /// passed to both.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(63)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string Path([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Dir);
        
        /// <summary>
        /// Takes a server number and returns a BSTR plus the Flags and Address outs. ServerInfoEx
        /// adds MinorVersion and MajorVersion outs between Flags and Address, so moving a call from
        /// this method to that one needs two more out variables.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(64)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string ServerInfo([System.Runtime.InteropServices.InAttribute()] int ServerNo, out int Flags, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Address);
        
        [System.Runtime.InteropServices.DispIdAttribute(65)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool ServerSnapshot([System.Runtime.InteropServices.InAttribute()] int Lun);
        
        /// <summary>
        /// RunType is a plain int and RunProgram a BSTR, and nothing in the signature restricts
        /// RunType's values.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(66)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool RunNotify([System.Runtime.InteropServices.InAttribute()] int RunType, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string RunProgram);
        
        /// <summary>
        /// Takes no arguments and returns a VARIANT_BOOL, unlike Terminate, which returns nothing.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(67)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool Exit();
        
        /// <summary>
        /// WatchQDirAdd takes an int Dab, while WatchQDirClear and WatchQDirEnable return nothing
        /// and take either no arguments or a single bool.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(68)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool WatchQDirAdd([System.Runtime.InteropServices.InAttribute()] int Dab);
        
        [System.Runtime.InteropServices.DispIdAttribute(69)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void WatchQDirClear();
        
        /// <summary>
        /// Enable is a bool parameter of a COM interface method, so by default it is marshaled as a
        /// VARIANT_BOOL (-1 for true, 0 for false).
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(70)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void WatchQDirEnable([System.Runtime.InteropServices.InAttribute()] bool Enable);
        
        /// <summary>
        /// Extends CreateKeyedFile's argument list with KeyPosition at the end. Neither KeySize nor
        /// KeyPosition carries InAttribute, which makes no difference for by-value ints.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(71)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool CreateKeyedFileEx([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Directory, [System.Runtime.InteropServices.InAttribute()] int RecordSize, int KeySize, int KeyPosition);
        
        /// <summary>
        /// Splits its result into the int return value and the out MinorVersion, the same shape as
        /// GetCfamVersion.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(72)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetCometVersion(out int MinorVersion);
        
        [System.Runtime.InteropServices.DispIdAttribute(74)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetCfamVersion(out int MinorVersion);
        
        /// <summary>
        /// Date and Time come back as two separate ints, with no DateTime conversion in the
        /// signature. DosSetFileTime takes an int Date and an int Time in the same order.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(75)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool DosGetFileTime([System.Runtime.InteropServices.InAttribute()] int Handle, out int Date, out int Time);
        
        [System.Runtime.InteropServices.DispIdAttribute(76)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool DosSetFileTime([System.Runtime.InteropServices.InAttribute()] int Handle, [System.Runtime.InteropServices.InAttribute()] int Date, [System.Runtime.InteropServices.InAttribute()] int Time);
        
        /// <summary>
        /// Buffer is an out BSTR produced by the object, so BuffLength sends a number rather than
        /// sizing memory the caller owns. The int return is separate from the string, and
        /// BatchFStatEx hands its data back through an array instead.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(77)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int BatchFStat([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Directory, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Buffer, [System.Runtime.InteropServices.InAttribute()] int BuffLength);
        
        /// <summary>
        /// Has the same out list as PathServerInfo and ServerInfoEx (Flags, MinorVersion,
        /// MajorVersion, Address) but selects by a Dir string. MinorVersion comes before
        /// MajorVersion, so positional out arguments must follow that order.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(78)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string DirServerInfo([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Dir, out int Flags, out int MinorVersion, out int MajorVersion, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Address);
        
        /// <summary>
        /// Inserts ConnectStr after ClientID and otherwise mirrors Initialize, including the
        /// defaults -1, 50 and 51. Initialize2(id, conn) therefore sends TaskID -1, DirCount 50 and
        /// FileCount 51.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(79)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Initialize2([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ClientID, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ConnectStr, [System.Runtime.InteropServices.InAttribute()] int TaskID = -1, [System.Runtime.InteropServices.InAttribute()] int DirCount = 50, [System.Runtime.InteropServices.InAttribute()] int FileCount = 51);
        
        /// <summary>
        /// Takes an int Index instead of a file name. Buffer and BuffLength are marshaled as in
        /// BatchFStat.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(80)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int BatchDStat([System.Runtime.InteropServices.InAttribute()] int Index, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Buffer, [System.Runtime.InteropServices.InAttribute()] int BuffLength);
        
        /// <summary>
        /// Takes no arguments and returns nothing, so failure is visible only as an exception from
        /// the HRESULT.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(81)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ClearDabs();
        
        /// <summary>
        /// These calls go to the COM object through this interface, not through P/Invoke to the
        /// Windows API functions of the same names. The int returned is the type that FindNextFile
        /// and FindClose take as Handle.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(82)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int FindFirstFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Buffer);
        
        /// <summary>
        /// Returns a VARIANT_BOOL, and Buffer is a fresh out BSTR copied into a new managed string
        /// on each call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(83)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool FindNextFile([System.Runtime.InteropServices.InAttribute()] int Handle, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Buffer);
        
        [System.Runtime.InteropServices.DispIdAttribute(84)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool FindClose([System.Runtime.InteropServices.InAttribute()] int Handle);
        
        /// <summary>
        /// Takes one BSTR holding the directory name, unlike the record-file methods, which split
        /// FileName and Directory.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(85)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool CreateDirectory([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string DirectoryName);
        
        /// <summary>
        /// The three times are BSTRs, not DateTime or FILETIME values, so their text format is
        /// decided on the COM side. DosSetFileTime, by contrast, takes two ints.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(86)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool SetFileTime([System.Runtime.InteropServices.InAttribute()] int Handle, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string CreateTime, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string AccessTime, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string WriteTime);
        
        /// <summary>
        /// Returns an int, the same type that SetFileAttributes takes as Attributes.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(87)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetFileAttributes([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        [System.Runtime.InteropServices.DispIdAttribute(88)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool SetFileAttributes([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] int Attributes);
        
        /// <summary>
        /// The dw-prefixed ints are passed across unchanged. A flag value with the top bit set,
        /// such as 0x80000000, is a uint literal in C# and has to be written as
        /// unchecked((int)0x80000000) to fit these parameters.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(89)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int CreateFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] int dwAccess, [System.Runtime.InteropServices.InAttribute()] int dwShare, [System.Runtime.InteropServices.InAttribute()] int dwCreateDisp, [System.Runtime.InteropServices.InAttribute()] int dwFlagsAndAttr);
        
        /// <summary>
        /// Takes an int Handle, the type that CreateFile returns.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(90)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool CloseHandle([System.Runtime.InteropServices.InAttribute()] int Handle);
        
        /// <summary>
        /// Both names are BSTRs in from-then-to order, and each carries a whole file name rather
        /// than a FileName and Directory pair.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(91)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool MoveFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ExistingFileName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string NewFileName);
        
        /// <summary>
        /// FromFileName and ToFileName travel as BSTRs, and FailIfExists crosses as a VARIANT_BOOL.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(92)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool CopyFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FromFileName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ToFileName, [System.Runtime.InteropServices.InAttribute()] bool FailIfExists);
        
        /// <summary>
        /// Takes a single full file name, unlike Erase, which splits it into FileName and
        /// Directory.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(93)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool DeleteFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// Has the same out list as DirServerInfo but selects by a Path string.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(94)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string PathServerInfo([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Path, out int Flags, out int MinorVersion, out int MajorVersion, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Address);
        
        [System.Runtime.InteropServices.DispIdAttribute(95)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string ServerInfoEx([System.Runtime.InteropServices.InAttribute()] int ServerNo, out int Flags, out int MinorVersion, out int MajorVersion, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] out string Address);
        
        /// <summary>
        /// Like FileStatus, returns an IUnknown wrapped as an object, which needs a cast or dynamic
        /// to use. Index is an int the caller chooses alongside the Lun.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(96)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)]
        object KeyStatus([System.Runtime.InteropServices.InAttribute()] int Lun, [System.Runtime.InteropServices.InAttribute()] int Index);
        
        /// <summary>
        /// Takes no RecordSize, unlike CreateKeyedFileEx, but has the same KeySize and KeyPosition
        /// ints plus a KeyName BSTR, which OpenKey also takes.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(97)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool CreateSubKey([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Directory, [System.Runtime.InteropServices.InAttribute()] int KeySize, [System.Runtime.InteropServices.InAttribute()] int KeyPosition, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string KeyName);
        
        /// <summary>
        /// Takes Open's argument list with KeyName appended as a fourth BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(98)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool OpenKey([System.Runtime.InteropServices.InAttribute()] int Lun, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Directory, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string KeyName);
        
        /// <summary>
        /// pArray is a ref System.Array marked both In and Out, so the caller's array is sent in.
        /// After the call, the variable holds whatever array the marshaler builds from the returned
        /// data, which can be a different instance. The int return is separate from that array's
        /// Length.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(99)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int BatchFStatEx([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Directory, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref System.Array pArray);
    }
}
