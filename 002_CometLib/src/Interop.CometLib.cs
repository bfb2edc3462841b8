/*
 * Connects managed code to a COM component's QDirChanged event and declares its error codes, file
 * types and file status class. The event provider looks up the component's connection point the
 * first time a handler is added. It then registers one sink helper per handler, and each sink
 * forwards the COM callback to its own delegate. Removing a handler unregisters its sink, and
 * removing the last one releases the connection point and drops the sink list.
 */
namespace CometLib
{
	[System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
	public sealed class _ICometEvents_SinkHelper : _ICometEvents
	{
		public _ICometEvents_QDirChangedEventHandler m_QDirChangedDelegate;
		public int m_dwCookie;

		/// <summary>
		/// Does nothing if no delegate has been assigned yet, which covers a callback that arrives
		/// before add_QDirChanged has finished.
		/// </summary>
		public void QDirChanged(string FileSpec)
		{
			if (m_QDirChangedDelegate != null)
			{
				m_QDirChangedDelegate(FileSpec);
			}
		}

		internal _ICometEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_QDirChangedDelegate = null;
		}
	}

	internal sealed partial class _ICometEvents_EventProvider : _ICometEvents_Event, System.IDisposable
	{
		private System.Runtime.InteropServices.UCOMIConnectionPointContainer m_ConnectionPointContainer;
		private System.Collections.ArrayList m_aEventSinkHelpers;
		private System.Runtime.InteropServices.UCOMIConnectionPoint m_ConnectionPoint;

		private void Init()
		{
			System.Guid _ICometEventsGUID = typeof(_ICometEvents).GUID;
			// Looks up the connection point by the event interface's GUID; all later Advise and
			// Unadvise calls go through it.
			m_ConnectionPointContainer.FindConnectionPoint(ref _ICometEventsGUID, out m_ConnectionPoint);
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		public void add_QDirChanged(_ICometEvents_QDirChangedEventHandler handler)
		{
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}

				_ICometEvents_SinkHelper _ICometEventsSink = new _ICometEvents_SinkHelper();
				// Advise writes the cookie straight into the sink's field, and remove_QDirChanged
				// needs that cookie for Unadvise.
				m_ConnectionPoint.Advise(_ICometEventsSink, out _ICometEventsSink.m_dwCookie);
				_ICometEventsSink.m_QDirChangedDelegate = handler;
				// Adding the same handler twice registers two separate sinks, so it takes two
				// removals to detach both.
				m_aEventSinkHelpers.Add(_ICometEventsSink);
			}
		}

		public void remove_QDirChanged(_ICometEvents_QDirChangedEventHandler handler)
		{
			lock (this)
			{
				// Before the first add, and after the last remove, there is no sink list and nothing
				// to detach.
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int aEventSinkCount = m_aEventSinkHelpers.Count;
				for (int index = 0; index < aEventSinkCount; ++index)
				{
					_ICometEvents_SinkHelper _ICometEventsSink = (_ICometEvents_SinkHelper)m_aEventSinkHelpers[index];
					if (_ICometEventsSink.m_QDirChangedDelegate != null && _ICometEventsSink.m_QDirChangedDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(_ICometEventsSink.m_dwCookie);

						// The count was read before RemoveAt, so a value of 1 means the list is
						// now empty.
						if (aEventSinkCount <= 1)
						{
							System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						// Stops after the first match, so each call detaches at most one sink.
						break;
					}
				}
			}
		}

		public _ICometEvents_EventProvider(object pObject)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.UCOMIConnectionPointContainer)pObject;
		}

		public void Dispose()
		{
			Finalize();
			System.GC.SuppressFinalize(this);
		}
	}

	public enum CometErrors
	{
		/// <summary>
		/// Members without a value count up from the one before them, e.g. excp03DiskFull is 3 and
		/// excp38InvalidFunction is 56.
		/// </summary>
		excp02EndOfFile = 2,
		excp03DiskFull,
		excp04KeyRequired,
		excp05DirRequired,
		excp06NoDiskSpace,
		excp07LockViolation,
		excp10FileNotAvailable = 16,
		excp11FileNotFound,
		excp12FileExists,
		excp13DOSFileExists,
		excp24RenameSameDisk = 36,
		excp26DOSEndOfFile = 38,
		excp27DOSCallError,
		excp28WriteProtected,
		excp29DriverError,
		excp30DeviceInoperable = 48,
		excp31DeviceUnavailable,
		excp32KeyNotFound,
		excp33Extracted,
		excp34LunInUse,
		excp35NoFileOpen,
		excp36FileIsOpen,
		excp37NoPermission,
		excp38InvalidFunction,
		excp43NoExtensionAllowed = 67,
		excp44BufferOverflow,
		excp45InvalidParameter,
		excp46NonNumericData,
		excp47ParamTooLarge,
		excp48InvalidCreateParameter,
		excp49InvalidLun,
		excp53InvalidFileAccess = 83,
		excp54InvalidFileFunction,
		excp56KeyFoundOnInsert = 86,
	}

	[System.Runtime.InteropServices.ComImportAttribute()]
	[System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
	[System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
	[System.Runtime.InteropServices.GuidAttribute("15617EC1-746C-40AC-824E-CEFD32C1375B")]
	public class CometFileStatusClass : ICometFileStatus, CometFileStatus
	{
		[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispIdAttribute(1)]
		[System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
		public virtual extern void SetFileInfo([System.Runtime.InteropServices.In] ref byte pVal);
	}

	public enum CometFileTypes
	{
		ftSequential = 0x0001,
		ftContiguous = 0x0002,
		ftKeyed = 0x0004,
		/// <summary>
		/// 36 is ftKeyed's bit (4) plus 32, and ftProgram's 80 is ftQicProg's 16 plus 64, so these
		/// values overlap other members.
		/// </summary>
		ftExtKeyed = 36,
		ftText = 0x0008,
		ftProgram = 80,
		ftQicProg = 16,
	}
}
