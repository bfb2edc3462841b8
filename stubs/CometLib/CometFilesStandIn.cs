// Stand-in for the Comet host's COM server (CometFilesClass), compiled into CometLib.dll off Windows,
// where there is no COM. It keeps a Comet system in plain folders: COMET_LOCAL is the local system,
// COMET_HOSTS/<host> each Comet Anywhere host. A directory lists its Comet files in a text file QDIR
// (a line per file: name, type, record size, key size, key position, then name,size,position per
// sub-key); their bytes stand in DOS files beside it (NAME, NAME.I00, NAME.Inn, NAME.OBJ).
// Members the program does not call throw NotSupportedException.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;

namespace CometLib
{
	/// <summary>
	/// What FileStatus and KeyStatus return: a file's QDIR entry, or one of its sub-keys.
	/// </summary>
	public sealed class CometFileInfo
	{
		public string KeyName { get; internal set; }
		public int FileType { get; internal set; }
		public int RecordSize { get; internal set; }
		public int KeySize { get; internal set; }
		public int KeyPosition { get; internal set; }
		internal List<CometFileInfo> SubKeys = new List<CometFileInfo>();
	}

	public class CometFilesStandIn : CometFiles
	{
		private const int HeaderSize = 36, RecordLength = 120, Slots = 50;
		private static readonly Encoding Bytes = Encoding.GetEncoding(28591);

		private string root;
		private readonly string[] dabName = new string[Slots], dabPath = new string[Slots];
		private readonly Dictionary<int, OpenFile> luns = new Dictionary<int, OpenFile>();
		private readonly Dictionary<int, FileStream> handles = new Dictionary<int, FileStream>();
		private int nextHandle = 1;

		private sealed class OpenFile
		{
			public string[] Records;
			public int Current = -1;
			public CometFileInfo Info;
		}

		/// <summary>
		/// Number of the last failure, a CometErrors value.
		/// </summary>
		public int LastError { get; private set; }

		public void Initialize(string ClientID, int TaskID = -1, int DirCount = 50, int FileCount = 51)
		{
			Login(Environment.GetEnvironmentVariable("COMET_LOCAL"));
			string[] dirs = System.IO.Directory.GetDirectories(root).OrderBy(d => d, StringComparer.Ordinal).ToArray();
			for (int i = 0; i < dirs.Length && i < Slots; i++)
			{
				dabName[i] = System.IO.Path.GetFileName(dirs[i]).ToUpperInvariant();
				dabPath[i] = dirs[i];
			}
		}

		public void Initialize2(string ClientID, string ConnectStr, int TaskID = -1, int DirCount = 50, int FileCount = 51)
		{
			string hosts = Environment.GetEnvironmentVariable("COMET_HOSTS");
			Login(hosts == null ? null : System.IO.Path.Combine(hosts, ConnectStr));
		}

		private void Login(string folder)
		{
			if (folder == null || !System.IO.Directory.Exists(folder))
			{
				throw new COMException("No Comet system at " + folder, unchecked((int)0x80040000) + (int)CometLibErrors.clibLoginRefused);
			}
			root = System.IO.Path.GetFullPath(folder);
			ClearDabs();
		}

		public void Terminate()
		{
			foreach (FileStream stream in handles.Values)
			{
				stream.Dispose();
			}
			handles.Clear();
			luns.Clear();
			root = null;
		}

		public string GetLastErrorString()
		{
			return LastError == 0 ? "" : ((CometErrors)LastError).ToString();
		}

		public string GetProfileName()
		{
			return Environment.UserName;
		}

		public void ClearDabs()
		{
			Array.Clear(dabName, 0, Slots);
			Array.Clear(dabPath, 0, Slots);
		}

		public bool Access(int Dab, string Directory, string Path)
		{
			string folder = Resolve(System.IO.Path.Combine(root, Path.Replace('\\', '/')));
			if (!System.IO.Directory.Exists(folder))
			{
				return Fail(CometErrors.excp10FileNotAvailable);
			}
			dabName[Dab] = Directory.Trim().ToUpperInvariant();
			dabPath[Dab] = folder;
			return true;
		}

		public string DabStat(int Dab, out string Path)
		{
			Path = dabPath[Dab] ?? "";
			return dabName[Dab] ?? "";
		}

		public string Path(string Dir)
		{
			int slot = Array.FindIndex(dabName, n => n != null && string.Equals(n, Dir.Trim(), StringComparison.OrdinalIgnoreCase));
			if (slot < 0)
			{
				Fail(CometErrors.excp05DirRequired);
				return "";
			}
			return dabPath[slot];
		}

		private string Folder(string Dir)
		{
			if (root == null)
			{
				throw new COMException("Not logged in");
			}
			string folder = Dir.Trim() == "" ? root : Path(Dir);
			if (folder == "")
			{
				throw new COMException("Unknown directory " + Dir);
			}
			return folder;
		}

		/// <summary>
		/// Finds each part of a path in any letter case; a part not found keeps the case given.
		/// </summary>
		private static string Resolve(string path)
		{
			string[] parts = path.Replace('\\', '/').Split(new[] { '/' }, StringSplitOptions.RemoveEmptyEntries);
			string current = path.StartsWith("/") || path.StartsWith("\\") ? "/" : System.IO.Directory.GetCurrentDirectory();
			foreach (string part in parts)
			{
				string next = System.IO.Path.Combine(current, part);
				if (!File.Exists(next) && !System.IO.Directory.Exists(next) && System.IO.Directory.Exists(current))
				{
					next = System.IO.Directory.GetFileSystemEntries(current).FirstOrDefault(e => string.Equals(System.IO.Path.GetFileName(e), part, StringComparison.OrdinalIgnoreCase)) ?? next;
				}
				current = next;
			}
			return current;
		}

		private bool Fail(CometErrors error)
		{
			LastError = (int)error;
			return false;
		}

		// QDIR: the list of a directory's Comet files.

		private static List<CometFileInfo> ReadQdir(string folder)
		{
			var files = new List<CometFileInfo>();
			string qdir = System.IO.Path.Combine(folder, "QDIR");
			if (!File.Exists(qdir))
			{
				return files;
			}
			foreach (string line in File.ReadAllLines(qdir))
			{
				string[] f = line.Split((char[])null, StringSplitOptions.RemoveEmptyEntries);
				if (f.Length < 5)
				{
					continue;
				}
				var info = new CometFileInfo { KeyName = f[0], FileType = int.Parse(f[1]), RecordSize = int.Parse(f[2]), KeySize = int.Parse(f[3]), KeyPosition = int.Parse(f[4]) };
				foreach (string key in f.Skip(5))
				{
					string[] k = key.Split(',');
					info.SubKeys.Add(new CometFileInfo { KeyName = k[0], KeySize = int.Parse(k[1]), KeyPosition = int.Parse(k[2]) });
				}
				files.Add(info);
			}
			return files;
		}

		private static void WriteQdir(string folder, List<CometFileInfo> files)
		{
			File.WriteAllLines(System.IO.Path.Combine(folder, "QDIR"), files.Select(i =>
				string.Join(" ", new[] { i.KeyName, i.FileType.ToString(), i.RecordSize.ToString(), i.KeySize.ToString(), i.KeyPosition.ToString() }
					.Concat(i.SubKeys.Select(k => k.KeyName + "," + k.KeySize + "," + k.KeyPosition)))));
		}

		private static CometFileInfo Find(List<CometFileInfo> files, string name)
		{
			return files.FirstOrDefault(i => string.Equals(i.KeyName, name, StringComparison.OrdinalIgnoreCase));
		}

		/// <summary>
		/// The DOS files, of those in a folder, that hold a Comet file's bytes: NAME, NAME.OBJ and NAME.Inn.
		/// </summary>
		private static IEnumerable<string> DosFiles(string[] folderFiles, string name)
		{
			return folderFiles.Where(f =>
			{
				string n = System.IO.Path.GetFileName(f);
				if (n.Length < name.Length || !n.StartsWith(name, StringComparison.OrdinalIgnoreCase))
				{
					return false;
				}
				string rest = n.Substring(name.Length).ToUpperInvariant();
				return rest == "" || rest == ".OBJ" || (rest.Length == 4 && rest.StartsWith(".I") && char.IsDigit(rest[2]) && char.IsDigit(rest[3]));
			});
		}

		private bool Create(string FileName, string Directory, int type, int recordSize, int keySize, int keyPosition, params string[] suffixes)
		{
			string folder = Folder(Directory);
			List<CometFileInfo> files = ReadQdir(folder);
			if (Find(files, FileName) != null)
			{
				return Fail(CometErrors.excp12FileExists);
			}
			files.Add(new CometFileInfo { KeyName = FileName, FileType = type, RecordSize = recordSize, KeySize = keySize, KeyPosition = keyPosition });
			WriteQdir(folder, files);
			foreach (string suffix in suffixes)
			{
				File.WriteAllBytes(System.IO.Path.Combine(folder, FileName + suffix), new byte[0]);
			}
			return true;
		}

		public bool CreateSequentialFile(string FileName, string Directory, int RecordSize)
		{
			return Create(FileName, Directory, (int)CometFileTypes.ftSequential, RecordSize, 0, 0, "");
		}

		public bool CreateTextFile(string FileName, string Directory, int RecordSize)
		{
			return Create(FileName, Directory, (int)CometFileTypes.ftText, RecordSize, 0, 0, "");
		}

		public bool CreateKeyedFile(string FileName, string Directory, int RecordSize, int KeySize)
		{
			return Create(FileName, Directory, (int)CometFileTypes.ftKeyed, RecordSize, KeySize, 0, "", ".I00");
		}

		public bool CreateKeyedFileEx(string FileName, string Directory, int RecordSize, int KeySize, int KeyPosition)
		{
			return Create(FileName, Directory, (int)CometFileTypes.ftExtKeyed, RecordSize, KeySize, KeyPosition, "", ".I00");
		}

		public bool CreateObjectFile(string FileName, string Directory)
		{
			return Create(FileName, Directory, (int)CometFileTypes.ftProgram, 0, 0, 0, ".OBJ");
		}

		public bool CreateSubKey(string FileName, string Directory, int KeySize, int KeyPosition, string KeyName)
		{
			string folder = Folder(Directory);
			List<CometFileInfo> files = ReadQdir(folder);
			CometFileInfo info = Find(files, FileName);
			if (info == null)
			{
				return Fail(CometErrors.excp11FileNotFound);
			}
			if (KeyPosition + KeySize > info.RecordSize)
			{
				// A sub-key is a field of the record.
				return Fail(CometErrors.excp48InvalidCreateParameter);
			}
			info.SubKeys.Add(new CometFileInfo { KeyName = KeyName, KeySize = KeySize, KeyPosition = KeyPosition });
			WriteQdir(folder, files);
			File.WriteAllBytes(System.IO.Path.Combine(folder, FileName + ".I" + info.SubKeys.Count.ToString("00")), new byte[0]);
			return true;
		}

		public bool Erase(string FileName, string Directory)
		{
			string folder = Folder(Directory);
			List<CometFileInfo> files = ReadQdir(folder);
			CometFileInfo info = Find(files, FileName);
			if (info == null)
			{
				return Fail(CometErrors.excp11FileNotFound);
			}
			files.Remove(info);
			WriteQdir(folder, files);
			foreach (string file in DosFiles(System.IO.Directory.GetFiles(folder), FileName))
			{
				File.Delete(file);
			}
			return true;
		}

		public object FileStatus(string FileName, string Directory)
		{
			CometFileInfo info = Find(ReadQdir(Folder(Directory)), FileName);
			if (info == null)
			{
				Fail(CometErrors.excp11FileNotFound);
				throw new COMException("File not found: " + FileName);
			}
			return info;
		}

		// Record access: a file's records are the lines of its data file.

		public bool Open(int Lun, string FileName, string Directory)
		{
			if (luns.ContainsKey(Lun))
			{
				return Fail(CometErrors.excp34LunInUse);
			}
			string folder = Folder(Directory);
			string data = Resolve(System.IO.Path.Combine(folder, FileName));
			if (!File.Exists(data))
			{
				return Fail(CometErrors.excp11FileNotFound);
			}
			luns[Lun] = new OpenFile { Records = File.ReadAllLines(data, Bytes), Info = Find(ReadQdir(folder), FileName) };
			return true;
		}

		public bool Close(int Lun)
		{
			return luns.Remove(Lun) || Fail(CometErrors.excp35NoFileOpen);
		}

		public bool ReadNext(int Lun)
		{
			OpenFile file = OpenOn(Lun);
			if (file.Current + 1 >= file.Records.Length)
			{
				return Fail(CometErrors.excp02EndOfFile);
			}
			file.Current++;
			return true;
		}

		public string GetRecField(int Lun, int FieldPosition, int FieldLength)
		{
			OpenFile file = OpenOn(Lun);
			string record = file.Current < 0 ? "" : file.Records[file.Current];
			return (FieldPosition < record.Length ? record.Substring(FieldPosition, Math.Min(FieldLength, record.Length - FieldPosition)) : "").PadRight(FieldLength);
		}

		public object KeyStatus(int Lun, int Index)
		{
			OpenFile file = OpenOn(Lun);
			if (file.Info == null || Index < 1 || Index > file.Info.SubKeys.Count)
			{
				Fail(CometErrors.excp32KeyNotFound);
				throw new COMException("No key " + Index);
			}
			return file.Info.SubKeys[Index - 1];
		}

		private OpenFile OpenOn(int Lun)
		{
			OpenFile file;
			if (!luns.TryGetValue(Lun, out file))
			{
				Fail(CometErrors.excp35NoFileOpen);
				throw new COMException("No file open on " + Lun);
			}
			return file;
		}

		/// <summary>
		/// Fills the buffer with a 36-byte header (count, record size, next-file name) and then one
		/// 120-byte record per file, in name order from FileName; when the buffer is full the
		/// next-file name holds the first file left.
		/// </summary>
		public int BatchFStatEx(string FileName, string Directory, ref Array pArray)
		{
			byte[] buffer = (byte[])pArray;
			string folder = Folder(Directory);
			List<CometFileInfo> files = ReadQdir(folder).OrderBy(i => i.KeyName, StringComparer.OrdinalIgnoreCase)
				.Where(i => string.Compare(i.KeyName, FileName, StringComparison.OrdinalIgnoreCase) >= 0).ToList();
			int room = (buffer.Length - HeaderSize) / RecordLength;
			int count = Math.Min(room, files.Count);
			string[] folderFiles = System.IO.Directory.GetFiles(folder);
			Array.Clear(buffer, 0, buffer.Length);
			PutInt(buffer, 0, count);
			PutInt(buffer, 4, RecordLength);
			PutName(buffer, 8, count < files.Count ? files[count].KeyName : "", 28);
			for (int n = 0; n < count; n++)
			{
				CometFileInfo info = files[n];
				int at = HeaderSize + n * RecordLength;
				long data = 0, keys = 0;
				DateTime updated = DateTime.MinValue;
				foreach (string file in DosFiles(folderFiles, info.KeyName))
				{
					var dos = new FileInfo(file);
					if (System.IO.Path.GetExtension(file).StartsWith(".I", StringComparison.OrdinalIgnoreCase))
					{
						keys += dos.Length;
					}
					else
					{
						data += dos.Length;
						updated = dos.LastWriteTime;
					}
				}
				buffer[at] = (byte)info.FileType;
				PutInt(buffer, at + 16, info.RecordSize);
				PutInt(buffer, at + 20, info.KeySize);
				PutInt(buffer, at + 24, (int)data);
				PutInt(buffer, at + 28, (int)keys);
				if (updated.Year >= 1980)
				{
					PutInt(buffer, at + 40, ((updated.Year - 1980) << 9) | (updated.Month << 5) | updated.Day);
					PutInt(buffer, at + 44, (updated.Hour << 11) | (updated.Minute << 5) | (updated.Second / 2));
				}
				PutName(buffer, at + 64, info.KeyName, 16);
				PutInt(buffer, at + 116, info.KeyPosition);
			}
			return 0;
		}

		private static void PutInt(byte[] buffer, int offset, int value)
		{
			BitConverter.GetBytes(value).CopyTo(buffer, offset);
		}

		private static void PutName(byte[] buffer, int offset, string name, int length)
		{
			byte[] text = Bytes.GetBytes(name);
			Array.Copy(text, 0, buffer, offset, Math.Min(text.Length, length));
		}

		// DOS file access; bytes travel as characters 0-255.

		public int DosOpen(string FileName, int Access)
		{
			string path = Resolve(FileName);
			if (Access == 0 && !File.Exists(path))
			{
				Fail(CometErrors.excp11FileNotFound);
				return -1;
			}
			handles[nextHandle] = new FileStream(path, Access == 0 ? FileMode.Open : FileMode.OpenOrCreate, Access == 0 ? FileAccess.Read : FileAccess.ReadWrite);
			return nextHandle++;
		}

		public int DosSeek(int Handle, int Offset, int Method)
		{
			return (int)handles[Handle].Seek(Offset, (SeekOrigin)Method);
		}

		public int DosRead(int Handle, out string Buffer, int BuffLength)
		{
			var bytes = new byte[BuffLength];
			int read = handles[Handle].Read(bytes, 0, BuffLength);
			Buffer = Bytes.GetString(bytes, 0, read);
			return read;
		}

		public int DosWrite(int Handle, string Buffer, int BuffLength = -1)
		{
			byte[] bytes = Bytes.GetBytes(Buffer ?? "");
			int length = BuffLength < 0 ? bytes.Length : Math.Min(BuffLength, bytes.Length);
			handles[Handle].Write(bytes, 0, length);
			return length;
		}

		public bool DosClose(int Handle)
		{
			FileStream stream;
			if (!handles.TryGetValue(Handle, out stream))
			{
				return Fail(CometErrors.excp27DOSCallError);
			}
			stream.Dispose();
			return handles.Remove(Handle);
		}

		// Not called by the program.

		event _ICometEvents_QDirChangedEventHandler _ICometEvents_Event.QDirChanged
		{
			// Adding or removing a QDirChanged handler throws NotSupportedException in this stub.
			// The type-library import of the Comet host's COM server, the same import that gives
			// the _ICometEvents_EventProvider type named in the tests, instead hooks the handler
			// to the server's QDirChanged events through its connection point.
			add { throw new NotSupportedException(); }
			remove { throw new NotSupportedException(); }
		}

		public string GetCometExcpString(int Excp) { throw new NotSupportedException(); }
		public bool DosErase(string FileName) { throw new NotSupportedException(); }
		public int DosCreate(string FileName, int Attributes) { throw new NotSupportedException(); }
		public bool DosCommit(int Handle) { throw new NotSupportedException(); }
		public int GetDosHandles(int Lun, out int KeyHandle) { throw new NotSupportedException(); }
		public int GetFileType(int Lun) { throw new NotSupportedException(); }
		public int GetRecordSize(int Lun) { throw new NotSupportedException(); }
		public int GetKeySize(int Lun) { throw new NotSupportedException(); }
		public bool Rename(string FromFileName, string FromDirectory, string ToFileName, string ToDirectory) { throw new NotSupportedException(); }
		public bool CreateContigFile(string FileName, string Directory, int RecordSize, string FillChar, int NumRecords) { throw new NotSupportedException(); }
		public bool BeginFile(int Lun) { throw new NotSupportedException(); }
		public bool EndFile(int Lun) { throw new NotSupportedException(); }
		public bool Forward(int Lun) { throw new NotSupportedException(); }
		public bool Reverse(int Lun) { throw new NotSupportedException(); }
		public bool LockFile(int Lun) { throw new NotSupportedException(); }
		public bool UnlockFile(int Lun) { throw new NotSupportedException(); }
		public string NextKey(int Lun) { throw new NotSupportedException(); }
		public string PrevKey(int Lun) { throw new NotSupportedException(); }
		public string FirstKey(int Lun) { throw new NotSupportedException(); }
		public string LastKey(int Lun) { throw new NotSupportedException(); }
		public bool Delete(int Lun, string Key) { throw new NotSupportedException(); }
		public bool Position(int Lun, object RecordKey) { throw new NotSupportedException(); }
		public bool Write(int Lun, object RecordKey) { throw new NotSupportedException(); }
		public bool WriteNext(int Lun) { throw new NotSupportedException(); }
		public bool Insert(int Lun, string RecordKey) { throw new NotSupportedException(); }
		public bool ReWrite(int Lun, string RecordKey) { throw new NotSupportedException(); }
		public bool Inquire(int Lun, object RecordKey) { throw new NotSupportedException(); }
		public bool InquireNext(int Lun) { throw new NotSupportedException(); }
		public bool Read(int Lun, object RecordKey) { throw new NotSupportedException(); }
		public bool Extract(int Lun, object RecordKey) { throw new NotSupportedException(); }
		public bool ExtractNext(int Lun) { throw new NotSupportedException(); }
		public bool UnAccess(int Dab) { throw new NotSupportedException(); }
		public void PutRecField(int Lun, string FieldData, int FieldPosition, int FieldLength) { throw new NotSupportedException(); }
		public bool WriteInit(int Lun) { throw new NotSupportedException(); }
		public string StrNumToIB(string StrNum, int Length, int Precision) { throw new NotSupportedException(); }
		public string IBToStrNum(string IBStrNum) { throw new NotSupportedException(); }
		public string DirStat(int Dir, out int Flags, out string Path) { throw new NotSupportedException(); }
		public bool ClearFile(int Lun) { throw new NotSupportedException(); }
		public string ServerInfo(int ServerNo, out int Flags, out string Address) { throw new NotSupportedException(); }
		public bool ServerSnapshot(int Lun) { throw new NotSupportedException(); }
		public bool RunNotify(int RunType, string RunProgram) { throw new NotSupportedException(); }
		public bool Exit() { throw new NotSupportedException(); }
		public bool WatchQDirAdd(int Dab) { throw new NotSupportedException(); }
		public void WatchQDirClear() { throw new NotSupportedException(); }
		public void WatchQDirEnable(bool Enable) { throw new NotSupportedException(); }
		public int GetCometVersion(out int MinorVersion) { throw new NotSupportedException(); }
		public int GetCfamVersion(out int MinorVersion) { throw new NotSupportedException(); }
		public bool DosGetFileTime(int Handle, out int Date, out int Time) { throw new NotSupportedException(); }
		public bool DosSetFileTime(int Handle, int Date, int Time) { throw new NotSupportedException(); }
		public int BatchFStat(string FileName, string Directory, out string Buffer, int BuffLength) { throw new NotSupportedException(); }
		public string DirServerInfo(string Dir, out int Flags, out int MinorVersion, out int MajorVersion, out string Address) { throw new NotSupportedException(); }
		public int BatchDStat(int Index, out string Buffer, int BuffLength) { throw new NotSupportedException(); }
		public int FindFirstFile(string FileName, out string Buffer) { throw new NotSupportedException(); }
		public bool FindNextFile(int Handle, out string Buffer) { throw new NotSupportedException(); }
		public bool FindClose(int Handle) { throw new NotSupportedException(); }
		public bool CreateDirectory(string DirectoryName) { throw new NotSupportedException(); }
		public bool SetFileTime(int Handle, string CreateTime, string AccessTime, string WriteTime) { throw new NotSupportedException(); }
		public int GetFileAttributes(string FileName) { throw new NotSupportedException(); }
		public bool SetFileAttributes(string FileName, int Attributes) { throw new NotSupportedException(); }
		public int CreateFile(string FileName, int dwAccess, int dwShare, int dwCreateDisp, int dwFlagsAndAttr) { throw new NotSupportedException(); }
		public bool CloseHandle(int Handle) { throw new NotSupportedException(); }
		public bool MoveFile(string ExistingFileName, string NewFileName) { throw new NotSupportedException(); }
		public bool CopyFile(string FromFileName, string ToFileName, bool FailIfExists) { throw new NotSupportedException(); }
		public bool DeleteFile(string FileName) { throw new NotSupportedException(); }
		public string PathServerInfo(string Path, out int Flags, out int MinorVersion, out int MajorVersion, out string Address) { throw new NotSupportedException(); }
		public string ServerInfoEx(int ServerNo, out int Flags, out int MinorVersion, out int MajorVersion, out string Address) { throw new NotSupportedException(); }
		public bool OpenKey(int Lun, string FileName, string Directory, string KeyName) { throw new NotSupportedException(); }
	}
}
