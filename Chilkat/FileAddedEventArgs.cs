/*
 * Carries one added file's name and size to event handlers. A handler can set Abort, which starts
 * as false, to request that the operation stop. The name is converted once from a native ANSI
 * string in the constructor.
 */
using System;
namespace Chilkat {
	public class FileAddedEventArgs : EventArgs {
		private string m_fileName;
		private uint m_fileSize;
		private bool m_abort;
		unsafe
		public FileAddedEventArgs (sbyte *fileName, uint fileSize)
			: base()
		{
			m_fileSize = fileSize;
			m_abort = false;
			m_fileName = CkMarshal.AnsiToString(fileName);
		}
		public string FileName {
			get {
				return m_fileName;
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
