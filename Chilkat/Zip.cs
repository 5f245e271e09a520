using System;
using System.Runtime.InteropServices;

namespace Chilkat {
	/// <summary>
	/// Managed wrapper over a native ZipDn object. Every member forwards to the native library
	/// through the pointer held in m_zip, so nothing here checks that the pointer is non-null
	/// before a call.
	/// </summary>
	public partial class Zip : IDisposable
	{
		// Delegates for event handlers (if any)
		public delegate void AbortCheckEventHandler(object sender, EventArgs args);
		public delegate void AddFilesBeginEventHandler(object sender, EventArgs args);
		public delegate void AddFilesEndEventHandler(object sender, EventArgs args);
		public delegate void FileAddedEventHandler(object sender, FileAddedEventArgs args);
		public delegate void FileUnzippedEventHandler(object sender, FileUnzippedEventArgs args);
		public delegate void FileZippedEventHandler(object sender, FileZippedEventArgs args);
		public delegate void ToBeAddedEventHandler(object sender, ToBeAddedEventArgs args);
		public delegate void ToBeUnzippedEventHandler(object sender, ToBeUnzippedEventArgs args);
		public delegate void ToBeZippedEventHandler(object sender, ToBeZippedEventArgs args);
		public delegate void UnzipBeginEventHandler(object sender, EventArgs args);
		public delegate void UnzipEndEventHandler(object sender, EventArgs args);
		public delegate void UnzipPercentDoneEventHandler(object sender, UnzipPercentDoneEventArgs args);
		public delegate void WriteZipBeginEventHandler(object sender, EventArgs args);
		public delegate void WriteZipEndEventHandler(object sender, EventArgs args);
		public delegate void WriteZipPercentDoneEventHandler(object sender, WriteZipPercentDoneEventArgs args);

		/// <summary>
		/// Shared by all instances. Dispose removes this instance from it, but no code in this
		/// class adds to it, so Remove on an absent key does nothing.
		/// </summary>
		private static System.Collections.Hashtable m_zipObjects = new System.Collections.Hashtable();

		//  ---------------------------------------------------------------------------
		/// <summary>
		/// Called from the C++ code to fire the WriteZipPercentDone event.
		/// </summary> 
		public void FireWriteZipPercentDone(object sender, WriteZipPercentDoneEventArgs args)
		{
			// Each Fire method checks for subscribers first, because invoking a null event
			// delegate throws NullReferenceException. With no handler attached the notification is
			// silently dropped.
			if (OnWriteZipPercentDone != null)
				OnWriteZipPercentDone(sender, args);
		}

		//  ---------------------------------------------------------------------------
		/// <summary>
		/// Called from the C++ code to fire the UnzipPercentDone event.
		/// </summary> 
		public void FireUnzipPercentDone(object sender, UnzipPercentDoneEventArgs args)
		{
			if (OnUnzipPercentDone != null)
				OnUnzipPercentDone(sender, args);
		}

		//  ---------------------------------------------------------------------------
		/// <summary>
		/// Called from the C++ code to fire the ToBeAdded event.
		/// </summary> 
		public void FireToBeAdded(object sender, ToBeAddedEventArgs args)
		{
			if (OnToBeAdded != null)
				OnToBeAdded(sender, args);
		}

		//  ---------------------------------------------------------------------------
		/// <summary>
		/// Called from the C++ code to fire the FileAdded event.
		/// </summary> 
		public void FireFileAdded(object sender, FileAddedEventArgs args)
		{
			if (OnFileAdded != null)
				OnFileAdded(sender, args);
		}

		//  ---------------------------------------------------------------------------
		/// <summary>
		/// Called from the C++ code to fire the ToBeZipped event.
		/// </summary> 
		public void FireToBeZipped(object sender, ToBeZippedEventArgs args)
		{
			if (OnToBeZipped != null)
				OnToBeZipped(sender, args);
		}

		//  ---------------------------------------------------------------------------
		/// <summary>
		/// Called from the C++ code to fire the FileZipped event.
		/// </summary> 
		public void FireFileZipped(object sender, FileZippedEventArgs args)
		{
			if (OnFileZipped != null)
				OnFileZipped(sender, args);
		}

		//  ---------------------------------------------------------------------------
		/// <summary>
		/// Called from the C++ code to fire the ToBeUnzipped event.
		/// </summary> 
		public void FireToBeUnzipped(object sender, ToBeUnzippedEventArgs args)
		{
			if (OnToBeUnzipped != null)
				OnToBeUnzipped(sender, args);
		}

		//  ---------------------------------------------------------------------------
		/// <summary>
		/// Called from the C++ code to fire the FileUnzipped event.
		/// </summary> 
		public void FireFileUnzipped(object sender, FileUnzippedEventArgs args)
		{
			if (OnFileUnzipped != null)
				OnFileUnzipped(sender, args);
		}

		//  ---------------------------------------------------------------------------
		/// <summary>
		/// Called from the C++ code to fire the AddFilesBegin event.
		/// </summary> 
		public void FireAddFilesBegin(object sender, EventArgs args)
		{
			if (OnAddFilesBegin != null)
				OnAddFilesBegin(sender, args);
		}

		//  ---------------------------------------------------------------------------
		/// <summary>
		/// Called from the C++ code to fire the AddFilesEnd event.
		/// </summary> 
		public void FireAddFilesEnd(object sender, EventArgs args)
		{
			if (OnAddFilesEnd != null)
				OnAddFilesEnd(sender, args);
		}

		//  ---------------------------------------------------------------------------
		/// <summary>
		/// Called from the C++ code to fire the WriteZipBegin event.
		/// </summary> 
		public void FireWriteZipBegin(object sender, EventArgs args)
		{
			if (OnWriteZipBegin != null)
				OnWriteZipBegin(sender, args);
		}

		//  ---------------------------------------------------------------------------
		/// <summary>
		/// Called from the C++ code to fire the AbortCheck event.
		/// </summary> 
		public void FireAbortCheck(object sender, EventArgs args)
		{
			// With no handler attached, the AbortCheck notification is ignored. The caller then
			// has no chance to stop the operation from this side.
			if (OnAbortCheck != null)
				OnAbortCheck(sender, args);
		}

		//  ---------------------------------------------------------------------------
		/// <summary>
		/// Called from the C++ code to fire the WriteZipEnd event.
		/// </summary> 
		public void FireWriteZipEnd(object sender, EventArgs args)
		{
			if (OnWriteZipEnd != null)
				OnWriteZipEnd(sender, args);
		}

		//  ---------------------------------------------------------------------------
		/// <summary>
		/// Called from the C++ code to fire the UnzipBegin event.
		/// </summary> 
		public void FireUnzipBegin(object sender, EventArgs args)
		{
			if (OnUnzipBegin != null)
				OnUnzipBegin(sender, args);
		}

		//  ---------------------------------------------------------------------------
		/// <summary>
		/// Called from the C++ code to fire the UnzipEnd event.
		/// </summary> 
		public void FireUnzipEnd(object sender, EventArgs args)
		{
			if (OnUnzipEnd != null)
				OnUnzipEnd(sender, args);
		}

		/// <summary>
		/// Only the constructors write this field, and both set it to false. EnableEvents has no
		/// setter, so it reports false for every instance this class creates.
		/// </summary>
		private bool m_enableEvents;

		/// <summary>
		/// Points to the underlying C++ ZipDn object.
		/// </summary>
		unsafe private ZipDn *m_zip;

		/// <summary>
		/// Constructor.
		/// </summary>
		unsafe public Zip(void * impl) 
		{
			m_enableEvents = false;

			// The pointer is cast without any check. A null or stale impl fails only later, at the
			// first native call.
			m_zip = (ZipDn *)impl;
		
			// Initialize the event delegates to null
			OnWriteZipPercentDone = null;
			
			OnUnzipPercentDone = null;
			
			OnToBeAdded = null;
			
			OnFileAdded = null;
			
			OnToBeZipped = null;
			
			OnFileZipped = null;
			
			OnToBeUnzipped = null;
			
			OnFileUnzipped = null;
			
			OnAddFilesBegin = null;
			
			OnAddFilesEnd = null;
			
			OnWriteZipBegin = null;
			
			OnAbortCheck = null;
			
			OnWriteZipEnd = null;
			
			OnUnzipBegin = null;
			
			OnUnzipEnd = null;
			
		}

		/// <summary>
		/// Constructor.
		/// </summary>
		unsafe public Zip() 
		{
			m_enableEvents = false;
			// Initialize the event delegates to null
			OnWriteZipPercentDone = null;
			OnUnzipPercentDone = null;
			OnToBeAdded = null;
			OnFileAdded = null;
			OnToBeZipped = null;
			OnFileZipped = null;
			OnToBeUnzipped = null;
			OnFileUnzipped = null;
			OnAddFilesBegin = null;
			OnAddFilesEnd = null;
			OnWriteZipBegin = null;
			OnAbortCheck = null;
			OnWriteZipEnd = null;
			OnUnzipBegin = null;
			OnUnzipEnd = null;

			// The native object is created last, after the event fields are cleared, so the
			// wrapper is fully initialised before it holds a pointer.
			m_zip = CkZip_Create();
		}
		[DllImport("chilkat")]
		unsafe private static extern ZipDn *CkZip_Create();

		/// <summary>
		/// Called to clean up resources.
		/// </summary>
		public virtual void Dispose() {
			// Only removes the static table entry. The native object behind m_zip is not freed
			// here, and the pointer stays usable after Dispose.
			m_zipObjects.Remove(this);
		}

		/// <summary>
		/// Returns the raw native pointer so other wrappers can pass it back into native calls. The
		/// pointer does not keep this object or the native object alive.
		/// </summary>
		unsafe public void *GetImplementation() { return m_zip; }
		
		/// <summary>
		/// Indicates whether to password protect on zip creation.
		/// </summary>
		unsafe public bool PasswordProtect
		{
			// The U1 marshalling matches a one-byte native bool. The default four-byte Win32 BOOL
			// would read or write the wrong width.
			[return: MarshalAs(UnmanagedType.U1)]
			get { return CkZip_getPasswordProtect(m_zip); }
			[param: MarshalAs(UnmanagedType.U1)]
			set { CkZip_putPasswordProtect(m_zip,value); }
		}
		[DllImport("chilkat")]
		[return: MarshalAs(UnmanagedType.U1)]
		unsafe private static extern bool CkZip_getPasswordProtect(ZipDn *pObj);
		[DllImport("chilkat")]
		unsafe private static extern void CkZip_putPasswordProtect(ZipDn *pObj, [MarshalAs(UnmanagedType.U1)] bool newVal);

		/// <summary>
		/// Specifies the encryption to use on the zip archive. 
		/// </summary>
		unsafe public int Encryption
		{
			get { return CkZip_getEncryption(m_zip); }
			set { CkZip_putEncryption(m_zip,value); }
		}
		[DllImport("chilkat")]
		unsafe private static extern int CkZip_getEncryption(ZipDn *pObj);
		[DllImport("chilkat")]
		unsafe private static extern void CkZip_putEncryption(ZipDn *pObj, int newVal);

		/// <summary>
		/// Specifies the encryption key length to use on the zip archive. 
		/// </summary>
		unsafe public int EncryptKeyLength
		{
			get { return CkZip_getEncryptKeyLength(m_zip); }
			set { CkZip_putEncryptKeyLength(m_zip,value); }
		}
		[DllImport("chilkat")]
		unsafe private static extern int CkZip_getEncryptKeyLength(ZipDn *pObj);
		[DllImport("chilkat")]
		unsafe private static extern void CkZip_putEncryptKeyLength(ZipDn *pObj, int newVal);

		/// <summary>
		/// The OEM code page used for file names.
		/// </summary>
		unsafe public int OemCodePage
		{
			get { return CkZip_getOemCodePage(m_zip); }
			set { CkZip_putOemCodePage(m_zip,value); }
		}
		[DllImport("chilkat")]
		unsafe private static extern int CkZip_getOemCodePage(ZipDn *pObj);
		[DllImport("chilkat")]
		unsafe private static extern void CkZip_putOemCodePage(ZipDn *pObj, int newVal);

		/// <summary>
		/// Returns the number of entries in the Zip archive.
		/// </summary>
		unsafe public int NumEntries
		{
			get { return CkZip_getNumEntries(m_zip); }
		}
		[DllImport("chilkat")]
		unsafe private static extern int CkZip_getNumEntries(ZipDn *pObj);

		/// <summary>
		/// Returns the file entry count in the Zip archive.
		/// </summary>
		unsafe public int FileCount
		{
			get { return CkZip_getFileCount(m_zip); }
		}
		[DllImport("chilkat")]
		unsafe private static extern int CkZip_getFileCount(ZipDn *pObj);

		/// <summary>
		/// Returns whether the component is unlocked.
		/// </summary>
		[return: MarshalAs(UnmanagedType.U1)]
		unsafe public bool IsUnlocked()
		{
			// The result comes straight from CkZip_UnlockComponent, which is called with no unlock
			// code. The method therefore reports whatever that call returns, and it makes the
			// native call on every access.
			return CkZip_UnlockComponent(m_zip);
		}
		[DllImport("chilkat")]
		[return: MarshalAs(UnmanagedType.U1)]
		unsafe private static extern bool CkZip_UnlockComponent(ZipDn *pObj);

		unsafe public bool AutoTemp
		{
			[return: MarshalAs(UnmanagedType.U1)]
			get { return CkZip_getAutoTemp(m_zip); }
			[param: MarshalAs(UnmanagedType.U1)]
			set { CkZip_putAutoTemp(m_zip,value); }
		}
		[DllImport("chilkat")]
		[return: MarshalAs(UnmanagedType.U1)]
		unsafe private static extern bool CkZip_getAutoTemp(ZipDn *pObj);
		[DllImport("chilkat")]
		unsafe private static extern void CkZip_putAutoTemp(ZipDn *pObj, [MarshalAs(UnmanagedType.U1)] bool newVal);

		/// <summary>
		/// Whether to clear the archive attribute of files.
		/// </summary>
		unsafe public bool ClearArchiveAttribute
		{
			[return: MarshalAs(UnmanagedType.U1)]
			get { return CkZip_getClearArchiveAttribute(m_zip); }
			[param: MarshalAs(UnmanagedType.U1)]
			set { CkZip_putClearArchiveAttribute(m_zip,value); }
		}
		[DllImport("chilkat")]
		[return: MarshalAs(UnmanagedType.U1)]
		unsafe private static extern bool CkZip_getClearArchiveAttribute(ZipDn *pObj);
		[DllImport("chilkat")]
		unsafe private static extern void CkZip_putClearArchiveAttribute(ZipDn *pObj, [MarshalAs(UnmanagedType.U1)] bool newVal);

		/// <summary>
		/// Does not store path information with files added to archive.
		/// </summary>
		unsafe public bool DiscardPaths
		{
			[return: MarshalAs(UnmanagedType.U1)]
			get { return CkZip_getDiscardPaths(m_zip); }
			[param: MarshalAs(UnmanagedType.U1)]
			set { CkZip_putDiscardPaths(m_zip,value); }
		}
		[DllImport("chilkat")]
		[return: MarshalAs(UnmanagedType.U1)]
		unsafe private static extern bool CkZip_getDiscardPaths(ZipDn *pObj);
		[DllImport("chilkat")]
		unsafe private static extern void CkZip_putDiscardPaths(ZipDn *pObj, [MarshalAs(UnmanagedType.U1)] bool newVal);

		unsafe public bool ExeNoInterface
		{
			[return: MarshalAs(UnmanagedType.U1)]
			get { return CkZip_getExeNoInterface(m_zip); }
			[param: MarshalAs(UnmanagedType.U1)]
			set { CkZip_putExeNoInterface(m_zip,value); }
		}
		[DllImport("chilkat")]
		[return: MarshalAs(UnmanagedType.U1)]
		unsafe private static extern bool CkZip_getExeNoInterface(ZipDn *pObj);
		[DllImport("chilkat")]
		unsafe private static extern void CkZip_putExeNoInterface(ZipDn *pObj, [MarshalAs(UnmanagedType.U1)] bool newVal);

		/// <summary>
		/// Returns the first entry in the Zip archive.
		/// </summary>
		unsafe public ZipEntry FirstEntry()
		{
			// A null native pointer becomes a null managed reference, so callers must test the
			// result when the archive is empty. Each call returns a new wrapper over the native
			// entry.
			ZipEntryDn * retObj = CkZip_FirstEntry(m_zip);
			if ( retObj == null )
				return null;
			return new ZipEntry((void *)retObj);
		}
		[DllImport("chilkat")]
		unsafe private static extern ZipEntryDn *CkZip_FirstEntry(ZipDn *pObj);

		/// <summary>
		/// Sets the compression level to use while compressing and adding to a zip archive.
		/// </summary>
		unsafe public void SetCompressionLevel(int level)
		{
			CkZip_SetCompressionLevel(m_zip,level);
		}
		[DllImport("chilkat")]
		unsafe private static extern void CkZip_SetCompressionLevel(ZipDn *pObj, int level);

		/// <summary>
		/// Sets file exclusion pattern.
		/// </summary>
		unsafe public void SetExclusions(StringArray excludePatterns)
		{
			// excludePatterns must not be null, because GetImplementation is called on it directly
			// and a null argument throws NullReferenceException here.
			CkZip_SetExclusions(m_zip,excludePatterns.GetImplementation());
		}
		[DllImport("chilkat")]
		unsafe private static extern void CkZip_SetExclusions(ZipDn *pObj, ClsStringArray *excludePatterns);

		/// <summary>
		/// Returns the file exclusion pattern set for the Zip object.
		/// </summary>
		unsafe public StringArray GetExclusions()
		{
			// Returns null when the native side has no exclusion array. Otherwise the result is a
			// new wrapper around the native pointer.
			ClsStringArray * retObj = CkZip_GetExclusions(m_zip);
			if ( retObj == null )
				return null;
			return new StringArray((void *)retObj);
		}
		[DllImport("chilkat")]
		unsafe private static extern ClsStringArray *CkZip_GetExclusions(ZipDn *pObj);

		/// <summary>
		/// Returns the zip entry object with entryID equal to a specified value.
		/// </summary>
		unsafe public ZipEntry GetEntryByID(int entryID)
		{
			// Null means no entry has that ID. Two calls with the same ID give two separate
			// wrapper objects.
			ZipEntryDn * retObj = CkZip_GetEntryByID(m_zip,entryID);
			if ( retObj == null )
				return null;
			return new ZipEntry((void *)retObj);
		}
		[DllImport("chilkat")]
		unsafe private static extern ZipEntryDn *CkZip_GetEntryByID(ZipDn *pObj, int entryID);

		/// <summary>
		/// Closes the Zip file if it is still open.
		/// </summary>
		unsafe public void CloseZip()
		{
			CkZip_CloseZip(m_zip);
		}
		[DllImport("chilkat")]
		unsafe private static extern void CkZip_CloseZip(ZipDn *pObj);

		/// <summary>
		/// Returns a ZipEntry object that corresponds to a specified zip file archive index.
		/// </summary>
		unsafe public ZipEntry GetEntryByIndex(int index)
		{
			// The index is passed through unchecked, so an out-of-range index depends on the
			// native call returning null.
			ZipEntryDn * retObj = CkZip_GetEntryByIndex(m_zip,index);
			if ( retObj == null )
				return null;
			return new ZipEntry((void *)retObj);
		}
		[DllImport("chilkat")]
		unsafe private static extern ZipEntryDn *CkZip_GetEntryByIndex(ZipDn *pObj, int index);

		/// <summary>
		/// Deletes a zip entry from the Zip archive.
		/// </summary>
		[return: MarshalAs(UnmanagedType.U1)]
		unsafe public bool DeleteEntry(ZipEntry entry)
		{
			// A null entry is rejected here with false rather than being passed to native code as
			// a null pointer.
			if ( entry == null )
				return false;
			// The entry's pointer is sent as-is. An entry taken from a different archive is not
			// detected on the managed side.
			ZipEntryDn * entryImpl = (ZipEntryDn *)entry.GetImplementation();
			return CkZip_DeleteEntry(m_zip,entryImpl);
		}
		[DllImport("chilkat")]
		[return: MarshalAs(UnmanagedType.U1)]
		unsafe private static extern bool CkZip_DeleteEntry(ZipDn *pObj, ZipEntryDn *entry);

		/// <summary>
		/// Indicates whether events are enabled.
		/// </summary>
		public bool EnableEvents
		{
			[return: MarshalAs(UnmanagedType.U1)]
			get { return m_enableEvents; }
		}

		/// <summary>
		/// Called to register an event handler for the WriteZipPercentDone event.
		/// </summary>
		public event WriteZipPercentDoneEventHandler OnWriteZipPercentDone;

		/// <summary>
		/// The raise_ methods repeat the null check of the Fire methods, for use by subclasses.
		/// </summary>
		protected void raise_OnWriteZipPercentDone(object i1,WriteZipPercentDoneEventArgs i2)
		{
			if ( OnWriteZipPercentDone != null )
				OnWriteZipPercentDone(i1,i2);
		}

		/// <summary>
		/// Called to register an event handler for the UnzipPercentDone event.
		/// </summary>
		public event UnzipPercentDoneEventHandler OnUnzipPercentDone;

		protected void raise_OnUnzipPercentDone(object i1,UnzipPercentDoneEventArgs i2)
		{
			if ( OnUnzipPercentDone != null )
				OnUnzipPercentDone(i1,i2);
		}

		/// <summary>
		/// Called to register an event handler for the ToBeAdded event.
		/// </summary>
		public event ToBeAddedEventHandler OnToBeAdded;

		protected void raise_OnToBeAdded(object i1,ToBeAddedEventArgs i2)
		{
			if ( OnToBeAdded != null )
				OnToBeAdded(i1,i2);
		}

		/// <summary>
		/// Called to register an event handler for the FileAdded event.
		/// </summary>
		public event FileAddedEventHandler OnFileAdded;

		protected void raise_OnFileAdded(object i1,FileAddedEventArgs i2)
		{
			if ( OnFileAdded != null )
				OnFileAdded(i1,i2);
		}

		/// <summary>
		/// Called to register an event handler for the ToBeZipped event.
		/// </summary>
		public event ToBeZippedEventHandler OnToBeZipped;

		protected void raise_OnToBeZipped(object i1,ToBeZippedEventArgs i2)
		{
			if ( OnToBeZipped != null )
				OnToBeZipped(i1,i2);
		}

		/// <summary>
		/// Called to register an event handler for the FileZipped event.
		/// </summary>
		public event FileZippedEventHandler OnFileZipped;

		protected void raise_OnFileZipped(object i1,FileZippedEventArgs i2)
		{
			if ( OnFileZipped != null )
				OnFileZipped(i1,i2);
		}

		/// <summary>
		/// Called to register an event handler for the ToBeUnzipped event.
		/// </summary>
		public event ToBeUnzippedEventHandler OnToBeUnzipped;

		protected void raise_OnToBeUnzipped(object i1,ToBeUnzippedEventArgs i2)
		{
			if ( OnToBeUnzipped != null )
				OnToBeUnzipped(i1,i2);
		}

		/// <summary>
		/// Called to register an event handler for the FileUnzipped event.
		/// </summary>
		public event FileUnzippedEventHandler OnFileUnzipped;

		protected void raise_OnFileUnzipped(object i1,FileUnzippedEventArgs i2)
		{
			if ( OnFileUnzipped != null )
				OnFileUnzipped(i1,i2);
		}

		/// <summary>
		/// Called to register an event handler for the AddFilesBegin event.
		/// </summary>
		public event AddFilesBeginEventHandler OnAddFilesBegin;

		protected void raise_OnAddFilesBegin(object i1,EventArgs i2)
		{
			if ( OnAddFilesBegin != null )
				OnAddFilesBegin(i1,i2);
		}

		/// <summary>
		/// Called to register an event handler for the AddFilesEnd event.
		/// </summary>
		public event AddFilesEndEventHandler OnAddFilesEnd;

		protected void raise_OnAddFilesEnd(object i1,EventArgs i2)
		{
			if ( OnAddFilesEnd != null )
				OnAddFilesEnd(i1,i2);
		}

		/// <summary>
		/// Called to register an event handler for the WriteZipBegin event.
		/// </summary>
		public event WriteZipBeginEventHandler OnWriteZipBegin;

		protected void raise_OnWriteZipBegin(object i1,EventArgs i2)
		{
			if ( OnWriteZipBegin != null )
				OnWriteZipBegin(i1,i2);
		}

		/// <summary>
		/// Called to register an event handler for the AbortCheck event.
		/// </summary>
		public event AbortCheckEventHandler OnAbortCheck;

		protected void raise_OnAbortCheck(object i1,EventArgs i2)
		{
			if ( OnAbortCheck != null )
				OnAbortCheck(i1,i2);
		}

		/// <summary>
		/// Called to register an event handler for the WriteZipEnd event.
		/// </summary>
		public event WriteZipEndEventHandler OnWriteZipEnd;

		protected void raise_OnWriteZipEnd(object i1,EventArgs i2)
		{
			if ( OnWriteZipEnd != null )
				OnWriteZipEnd(i1,i2);
		}

		/// <summary>
		/// Called to register an event handler for the UnzipBegin event.
		/// </summary>
		public event UnzipBeginEventHandler OnUnzipBegin;

		protected void raise_OnUnzipBegin(object i1,EventArgs i2)
		{
			if ( OnUnzipBegin != null )
				OnUnzipBegin(i1,i2);
		}

		/// <summary>
		/// Called to register an event handler for the UnzipEnd event.
		/// </summary>
		public event UnzipEndEventHandler OnUnzipEnd;

		protected void raise_OnUnzipEnd(object i1,EventArgs i2)
		{
			if ( OnUnzipEnd != null )
				OnUnzipEnd(i1,i2);
		}

		/// <summary>
		/// This class declares no finalizer, so the call only affects finalizers that a subclass
		/// adds.
		/// </summary>
		public void SuppressFinalization() {
			System.GC.SuppressFinalize(this);
		}
	}
}
