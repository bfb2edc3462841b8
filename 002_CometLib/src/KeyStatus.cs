/*
 * Declares the COM types of a file library: a creatable key-status object that takes key
 * information as a byte reference, and enums of error results, file types, status flags, size
 * limits, server flags, run notifications and file exception codes. Paired enums with identical
 * members share their numbers, so casting between them keeps the meaning.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace CometLib
{
	[ComImport]
	[Guid("272571b0-87f1-4c97-b1b2-4e5527ef828f")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible)]
	public interface IKeyStatus
	{
		/// <summary>
		/// The method is reached under dispatch id 1. Because the parameter is ref byte, it passes
		/// the address of one byte, so a caller with a buffer passes a reference to its first
		/// element.
		/// </summary>
		[DispId(1)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SetKeyInfo([In] ref byte pKeyInfo);
	}
	
	/// <summary>
	/// Instances are created through COM with this GUID. SetKeyInfo has no managed body: extern
	/// with InternalCall sends each call to the COM object.
	/// </summary>
	[ComImport]
	[Guid("e6a143da-8cbd-4f27-a020-d07d5c27af0e")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class KeyStatusClass : IKeyStatus, KeyStatus
	{
		[DispId(1)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetKeyInfo([In] ref byte pKeyInfo);
	}
	
	public enum __MIDL___MIDL_itf_CometLib_0259_0001
	{
		clibNoError = 0x0,
		clibNoFileSystem = 0x1,
		clibLoginRefused = 0x2,
		clibSharedMemory = 0x3,
		clibControlWinError = 0x4,
		clibBufferBusy = 0x5,
		clibLinkTimeout = 0x6,
		clibNoCOnnection = 0x7,
		clibShortBuffer = 0x8,
		clibCometError = 0x9,
		clibDOSError = 0xa,
		clibUserAborted = 0xb,
		clibLoginFailed = 0xc,
		clibNoLicense = 0xd,
		clibWrongVersion = 0xe,
		clibInternalError = 0xf,
		clibNoRemoteConnect = 0x10,
		clibNoRemoteLogin = 0x11,
	}
    
	public enum __MIDL___MIDL_itf_CometLib_0259_0002
	{
		ftSequential = 0x1,
		ftContiguous = 0x2,
		ftKeyed = 0x4,
		/// <summary>
		/// 0x24 holds ftKeyed's 0x4 bit plus 0x20, so a test on 0x4 matches both keyed kinds.
		/// </summary>
		ftExtKeyed = 0x24,
		ftText = 0x8,
		/// <summary>
		/// 0x50 holds ftQicProg's 0x10 bit plus 0x40.
		/// </summary>
		ftProgram = 0x50,
		ftQicProg = 0x10,
	}
    
	public enum __MIDL___MIDL_itf_CometLib_0259_0003
	{
		/// <summary>
		/// Each flag is its own bit, so several can be set at once, e.g. 0xA0 is locked plus bad
		/// key file.
		/// </summary>
		fsfLocked = 0x80,
		fsfBadDataFile = 0x40,
		fsfBadKeyFile = 0x20,
	}
    
	public enum __MIDL___MIDL_itf_CometLib_0259_0004
	{
		/// <summary>
		/// 0xfe is 254 and 0x1f40 is 8000.
		/// </summary>
		flMaxKeySize = 0xfe,
		flMaxRecordSize = 0x1f40,
	}
    
	public enum __MIDL___MIDL_itf_CometLib_0259_0005
	{
		sifLocal = 0x1,
		sifTCP = 0x2,
	}

	public enum ServerInfoFlags
	{
		sifLocal = 0x1,
		sifTCP = 0x2,
	}

	public enum __MIDL___MIDL_itf_CometLib_0259_0006
	{
		rntEnter = 0x0,
		rntRun = 0x1,
		rntActivate = 0x2,
		rntTerminate = 0x3,
	}

	public enum RunNotifyType
	{
		rntEnter = 0x0,
		rntRun = 0x1,
		rntActivate = 0x2,
		rntTerminate = 0x3,
	}

	public enum __MIDL___MIDL_itf_CometLib_0259_0007
	{
		/// <summary>
		/// The number in each name matches the hex value, e.g. excp10 is 0x10, decimal 16.
		/// </summary>
		excp02EndOfFile = 0x2,
		excp03DiskFull = 0x3,
		excp04KeyRequired = 0x4,
		excp05DirRequired = 0x5,
		excp06NoDiskSpace = 0x6,
		excp07LockViolation = 0x7,
		excp10FileNotAvailable = 0x10,
		excp11FileNotFound = 0x11,
		excp12FileExists = 0x12,
		excp13DOSFileExists = 0x13,
		excp24RenameSameDisk = 0x24,
		excp26DOSEndOfFile = 0x26,
		excp27DOSCallError = 0x27,
		excp28WriteProtected = 0x28,
		excp29DriverError = 0x29,
		excp30DeviceInoperable = 0x30,
		excp31DeviceUnavailable = 0x31,
		excp32KeyNotFound = 0x32,
		excp33Extracted = 0x33,
		excp34LunInUse = 0x34,
		excp35NoFileOpen = 0x35,
		excp36FileIsOpen = 0x36,
		excp37NoPermission = 0x37,
		excp38InvalidFunction = 0x38,
		excp43NoExtensionAllowed = 0x43,
		excp44BufferOverflow = 0x44,
		excp45InvalidParameter = 0x45,
		excp46NonNumericData = 0x46,
		excp47ParamTooLarge = 0x47,
		excp48InvalidCreateParameter = 0x48,
		excp49InvalidLun = 0x49,
		excp53InvalidFileAccess = 0x53,
		excp54InvalidFileFunction = 0x54,
		excp56KeyFoundOnInsert = 0x56,
	}
}
