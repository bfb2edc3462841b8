using System;
using System.Runtime.InteropServices;

namespace CometLib
{
	/// <summary>
	/// Coclass interface of CometFilesClass: it carries ICometFiles's Guid, so <c>New CometFiles</c>
	/// creates the CoClass below. Off Windows there is no COM, and the CoClass is the managed
	/// stand-in built from stubs/CometLib.
	/// </summary>
	[ComImport]
	[Guid("182D6784-4EDA-402A-8023-E554EC1E5760")]
#if WINDOWS
	[CoClass(typeof(CometFilesClass))]
#else
	[CoClass(typeof(CometFilesStandIn))]
#endif
	public interface CometFiles : ICometFiles, _ICometEvents_Event
	{
	}

	[ComImport]
	[Guid("7C0FB285-97CB-4261-AEFC-E86F00D264C1")]
	[CoClass(typeof(CometFileStatusClass))]
	public interface CometFileStatus : ICometFileStatus
	{
	}

	[ComImport]
	[Guid("272571b0-87f1-4c97-b1b2-4e5527ef828f")]
	[CoClass(typeof(KeyStatusClass))]
	public interface KeyStatus : IKeyStatus
	{
	}

	/// <summary>
	/// Managed face of the source interface _ICometEvents; the event provider hooks handlers to
	/// the COM connection point.
	/// </summary>
	[ComEventInterface(typeof(_ICometEvents), typeof(_ICometEvents_EventProvider))]
	[ComVisible(false)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public interface _ICometEvents_Event
	{
		event _ICometEvents_QDirChangedEventHandler QDirChanged;
	}

	public partial class CometFilesClass
	{
		public virtual extern event _ICometEvents_QDirChangedEventHandler QDirChanged;
	}

	internal sealed partial class _ICometEvents_EventProvider
	{
		event _ICometEvents_QDirChangedEventHandler _ICometEvents_Event.QDirChanged
		{
			add { add_QDirChanged(value); }
			remove { remove_QDirChanged(value); }
		}

		/// <summary>
		/// Called by Dispose: unadvises every sink still attached and releases the connection point.
		/// </summary>
		private void Finalize()
		{
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					return;
				}
				foreach (_ICometEvents_SinkHelper sink in m_aEventSinkHelpers)
				{
					m_ConnectionPoint.Unadvise(sink.m_dwCookie);
				}
				Marshal.ReleaseComObject(m_ConnectionPoint);
				m_ConnectionPoint = null;
				m_aEventSinkHelpers = null;
			}
		}
	}
}
