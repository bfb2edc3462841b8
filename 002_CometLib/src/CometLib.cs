namespace CometLib {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Predefined limits
    /// </summary>
    public enum FLimits {
        
        /// <summary>
        /// Maximum size of a record key
        /// </summary>
        flMaxKeySize = 254,
        
        /// <summary>
        /// Maximum size of the record
        /// </summary>
        flMaxRecordSize = 8000,
    }

    /// <summary>
    /// File status flags
    /// </summary>
    public enum FStatFlags {
        
        /// <summary>
        /// File is locked
        /// </summary>
        fsfLocked = 128,
        
        /// <summary>
        /// Data file is bad
        /// </summary>
        fsfBadDataFile = 64,
        
        /// <summary>
        /// Key file is bad
        /// </summary>
        fsfBadKeyFile = 32,
    }

    /// <summary>
    /// Errors returned from CometLib
    /// </summary>
    public enum CometLibErrors {
        
        /// <summary>
        /// No error
        /// </summary>
        clibNoError = 0,
        
        /// <summary>
        /// No file system driver installed
        /// </summary>
        clibNoFileSystem = 1,
        
        /// <summary>
        /// Can't log into system
        /// </summary>
        clibLoginRefused = 2,
        
        /// <summary>
        /// Can't open shared memory
        /// </summary>
        clibSharedMemory = 3,
        
        /// <summary>
        /// Windows control problem
        /// </summary>
        clibControlWinError = 4,
        
        /// <summary>
        /// Access to buffer refused
        /// </summary>
        clibBufferBusy = 5,

        /// <summary>
        /// BRisc link timed out
        /// </summary>
        clibLinkTimeout = 6,
        
        /// <summary>
        /// B-Risc isn't ready to talk
        /// </summary>
        clibNoCOnnection = 7,
        
        /// <summary>
        /// Buffer not large enough
        /// </summary>
        clibShortBuffer = 8,

        /// <summary>
        /// B-Risc returned some error
        /// </summary>
        clibCometError = 9,
        
        /// <summary>
        /// DOS threw a wobbler
        /// </summary>
        clibDOSError = 10,
        
        /// <summary>
        /// Operation aborted by user
        /// </summary>
        clibUserAborted = 11,
        
        /// <summary>
        /// Login is refused
        /// </summary>
        clibLoginFailed = 12,
        
        /// <summary>
        /// No valid license on system
        /// </summary>
        clibNoLicense = 13,
        
        /// <summary>
        /// Version doesn't match
        /// </summary>
        clibWrongVersion = 14,

        /// <summary>
        /// Internal count mismatch (bad database)
        /// </summary>
        clibInternalError = 15,
        
        /// <summary>
        /// Remote connection failed
        /// </summary>
        clibNoRemoteConnect = 16,
        
        /// <summary>
        /// Network login was rejected
        /// </summary>
        clibNoRemoteLogin = 17,
    }
    
    /// <summary>
    /// Return File Status details from PFileStatus object
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("7C0FB285-97CB-4261-AEFC-E86F00D264C1")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDual)]
    public interface ICometFileStatus {
        
        /// <summary>
        /// Copy record locking data into record buffer created by caller
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetFileInfo([System.Runtime.InteropServices.InAttribute()] ref byte pVal);
    }
}
