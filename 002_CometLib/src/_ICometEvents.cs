/*
 * Declares a dispatch-only COM event interface whose one method, QDirChanged, receives names as a
 * BSTR string, plus a matching delegate hidden from COM for managed handlers.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace CometLib
{
	[ComVisible(false)]
	public delegate void _ICometEvents_QDirChangedEventHandler([In][MarshalAs(UnmanagedType.BStr)] string QDirNames);
	
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FDispatchable)]
	[Guid("8a771bb5-67f4-401f-8fc1-2f2693f61ff5")]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface _ICometEvents
	{
		[DispId(1)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void QDirChanged([In][MarshalAs(UnmanagedType.BStr)] string QDirNames);
	}
}
