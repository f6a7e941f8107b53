// Stands in for MGCORELib's object registry (CoMGObjectInfo / CoMGObjectInfoClass): the list of MG objects on the
// system. It lists the names in the environment variable MG_OBJECTS (';'-separated, each optionally "name|media
// type"; unset: one stand-in object, empty: none) and then the stand-in objects of this process that were started
// with a name (Stubs.StubObjects.Running()).
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using Stubs;

namespace MGCORELib
{
	/// <summary>
	/// The registry's interface. The CoClass attribute lets C# and VB write "new CoMGObjectInfo()", which the
	/// compilers turn into "new CoMGObjectInfoClass()" (a plain managed class, so Mono can create it).
	/// </summary>
	[ComImport, Guid("7568E49C-423B-44CD-9E62-7F8D8DAA9736"), CoClass(typeof(CoMGObjectInfoClass))]
	public interface CoMGObjectInfo
	{
		void GetObjectsCount(out int pnCount, int nObjType);
		void GetObjectName(int nIndex, out string pbsName);
		void GetObjectMT(int nIndex, out string pbsMediaType);
		void IsLocalObject(int nIndex, out int pbLocal);
		void IsRunning(int nIndex, out int pbRunning);
		void GetObject(int nIndex, out object ppObject);
	}

	public class CoMGObjectInfoClass : CoMGObjectInfo
	{
		const string DefaultMediaType = "Video + Audio";

		class Entry
		{
			public string Name;
			public string MediaType;
			public bool Local;
			public object Object;
		}

		// The list as of the last GetObjectsCount; the other calls index into it.
		List<Entry> m_listObjects = new List<Entry>();

		// The objects named in MG_OBJECTS, one source object per name for the whole process, so a preview
		// connected to one keeps the same object across list refreshes.
		static readonly Dictionary<string, SourceObject> s_mapRemote = new Dictionary<string, SourceObject>();

		public void GetObjectsCount(out int pnCount, int nObjType)
		{
			m_listObjects = new List<Entry>();
			// Every listed object is a sink; other types have none.
			if (nObjType == 0 || nObjType == (int)eObjType.eOBJTYPE_SINK)
			{
				foreach (string item in StubObjects.Names("MG_OBJECTS", "Stand-in Sink"))
				{
					string[] parts = item.Split(new char[] { '|' }, 2);
					string name = parts[0].Trim();
					string mediaType = parts.Length > 1 ? parts[1].Trim() : DefaultMediaType;
					SourceObject source;
					lock (s_mapRemote)
					{
						if (!s_mapRemote.TryGetValue(name, out source))
							s_mapRemote[name] = source = new SourceObject(name, mediaType);
					}
					m_listObjects.Add(new Entry { Name = name, MediaType = mediaType, Local = false, Object = source });
				}
				foreach (KeyValuePair<string, object> running in StubObjects.Running())
					m_listObjects.Add(new Entry { Name = running.Key, MediaType = DefaultMediaType, Local = true, Object = running.Value });
			}
			pnCount = m_listObjects.Count;
		}

		public void GetObjectName(int nIndex, out string pbsName)
		{
			pbsName = At(nIndex).Name;
		}

		public void GetObjectMT(int nIndex, out string pbsMediaType)
		{
			pbsMediaType = At(nIndex).MediaType;
		}

		public void IsLocalObject(int nIndex, out int pbLocal)
		{
			pbLocal = At(nIndex).Local ? 1 : 0;
		}

		public void IsRunning(int nIndex, out int pbRunning)
		{
			// Only running objects are listed.
			At(nIndex);
			pbRunning = 1;
		}

		public void GetObject(int nIndex, out object ppObject)
		{
			ppObject = At(nIndex).Object;
		}

		Entry At(int nIndex)
		{
			if (nIndex < 0 || nIndex >= m_listObjects.Count)
				throw new ArgumentOutOfRangeException("nIndex", "No MG object at index " + nIndex);
			return m_listObjects[nIndex];
		}

		/// <summary>The name under which an object is listed, or null.</summary>
		internal static string NameOf(object obj)
		{
			if (obj == null)
				return null;
			SourceObject source = obj as SourceObject;
			if (source != null)
				return source.Name;
			foreach (KeyValuePair<string, object> running in StubObjects.Running())
				if (ReferenceEquals(running.Value, obj))
					return running.Key;
			return obj.ToString();
		}
	}

	/// <summary>An MG object named in MG_OBJECTS: a source that a preview or a capture can connect to.</summary>
	internal class SourceObject
	{
		public readonly string Name;
		public readonly string MediaType;

		public SourceObject(string name, string mediaType)
		{
			Name = name;
			MediaType = mediaType;
		}

		public override string ToString()
		{
			return Name + " (" + MediaType + ")";
		}
	}
}
