using System;
using System.Runtime.InteropServices;

namespace Chilkat {
	/// <summary>
	/// An entry within a Zip archive.
	/// </summary>
	public class ZipEntry : IDisposable
	{
		/// <summary>
		/// Points to the underlying C++ ZipEntryDn object.
		/// </summary>
		unsafe private ZipEntryDn *m_entry;

		/// <summary>
		/// Constructor.
		/// </summary>
		unsafe public ZipEntry(void * impl) {
			// The pointer is stored unchecked. A null impl fails only at the first property
			// access.
			m_entry = (ZipEntryDn *)impl;
		}

		/// <summary>
		/// Constructor.
		/// </summary>
		unsafe private ZipEntry() {
			// A private constructor that leaves m_entry null. No shown code calls it.
			m_entry = null;
		}

		/// <summary>
		/// Called to clean up resources.
		/// </summary>
		public virtual void Dispose() {
		}

		unsafe public void *GetImplementation() { return m_entry; }
		
		/// <summary>
		/// Returns the uncompressed length of the zip entry.
		/// </summary>
		unsafe public uint UncompressedLength
		{
			// The value is marshalled as a 32-bit uint, so this property cannot report sizes above
			// uint.MaxValue (4,294,967,295 bytes).
			get { return CkZipEntry_getUncompressedLength(m_entry); }
		}
		[DllImport("chilkat")]
		unsafe private static extern uint CkZipEntry_getUncompressedLength(ZipEntryDn *pObj);

		/// <summary>
		/// Set/Get the compression level to use for this zip entry.
		/// </summary>
		unsafe public int CompressionLevel
		{
			get { return CkZipEntry_getCompressionLevel(m_entry); }
			set { CkZipEntry_putCompressionLevel(m_entry,value); }
		}
		[DllImport("chilkat")]
		unsafe private static extern int CkZipEntry_getCompressionLevel(ZipEntryDn *pObj);
		[DllImport("chilkat")]
		unsafe private static extern void CkZipEntry_putCompressionLevel(ZipEntryDn *pObj, int newVal);

		/// <summary>
		/// Set/Get the compression method to use for this zip entry.
		/// </summary>
		unsafe public int CompressionMethod
		{
			get { return CkZipEntry_getCompressionMethod(m_entry); }
			set { CkZipEntry_putCompressionMethod(m_entry,value); }
		}
		[DllImport("chilkat")]
		unsafe private static extern int CkZipEntry_getCompressionMethod(ZipEntryDn *pObj);
		[DllImport("chilkat")]
		unsafe private static extern void CkZipEntry_putCompressionMethod(ZipEntryDn *pObj, int newVal);

		/// <summary>
		/// Returns the compressed length of the zip entry.
		/// </summary>
		unsafe public uint CompressedLength
		{
			get { return CkZipEntry_getCompressedLength(m_entry); }
		}
		[DllImport("chilkat")]
		unsafe private static extern uint CkZipEntry_getCompressedLength(ZipEntryDn *pObj);

		/// <summary>
		/// Entry type of the zip entry.
		/// </summary>
		unsafe public int EntryType
		{
			get { return CkZipEntry_getEntryType(m_entry); }
		}
		[DllImport("chilkat")]
		unsafe private static extern int CkZipEntry_getEntryType(ZipEntryDn *pObj);

		/// <summary>
		/// Returns whether the entry is a directory or not.
		/// </summary>
		unsafe public bool IsDirectory
		{
			[return: MarshalAs(UnmanagedType.U1)]
			get { return CkZipEntry_getIsDirectory(m_entry); }
		}
		[DllImport("chilkat")]
		[return: MarshalAs(UnmanagedType.U1)]
		unsafe private static extern bool CkZipEntry_getIsDirectory(ZipEntryDn *pObj);

		/// <summary>
		/// An identifier to uniquely identify this entry in its parent archive.
		/// </summary>
		unsafe public int EntryID
		{
			get { return CkZipEntry_getEntryID(m_entry); }
		}
		[DllImport("chilkat")]
		unsafe private static extern int CkZipEntry_getEntryID(ZipEntryDn *pObj);

		/// <summary>
		/// Returns the next zip entry in the archive, or null if there is none.
		/// </summary>
		unsafe public ZipEntry NextEntry()
		{
			// A null native result marks the end of the archive, so iteration runs from FirstEntry
			// until NextEntry returns null.
			ZipEntryDn * retObj = CkZipEntry_NextEntry(m_entry);
			if ( retObj == null )
				return null;
			return new ZipEntry((void *)retObj);
		}
		[DllImport("chilkat")]
		unsafe private static extern ZipEntryDn *CkZipEntry_NextEntry(ZipEntryDn *pObj);

		public void SuppressFinalization() {
			System.GC.SuppressFinalize(this);
		}
	}
}
