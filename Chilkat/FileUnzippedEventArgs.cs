/*
 * Carries one unzipped file's name, compressed size and uncompressed size to event handlers. Abort
 * starts as false and can be set by a handler. The name is converted from a native ANSI string in
 * the constructor.
 */
using System;
namespace Chilkat {
	public class FileUnzippedEventArgs : EventArgs {
		private string m_fileName;
		private uint m_compressedSize;
		private uint m_fileSize;
		private bool m_abort;
		/// <summary>
		/// This constructor takes compressed size before file size, which is the reverse of
		/// FileZippedEventArgs.
		/// </summary>
		unsafe
		public FileUnzippedEventArgs (sbyte *fileName, uint compressedSize, uint fileSize)
			: base()
		{
			m_compressedSize = compressedSize;
			m_fileSize = fileSize;
			m_abort = false;
			m_fileName = CkMarshal.AnsiToString(fileName);
		}
		public string FileName {
			get {
				return m_fileName;
			}
		}
		public uint CompressedSize {
			get {
				return m_compressedSize;
			}
		}
		public uint FileSize {
			get {
				return m_fileSize;
			}
		}
		public bool Abort {
			get {
				return m_abort;
			}
			set {
				m_abort = value;
			}
		}
	}
}
