namespace Chilkat {
	using System;
	using System.Runtime.InteropServices;
	using System.Runtime.InteropServices.ComTypes;


	// 
	//    Event args containing information about a file to be added, and
	//    an optional boolean option to indicate that the file should be excluded.
	//  
	public class ToBeAddedEventArgs : EventArgs {

		private string m_fileName;
		private uint m_fileSize;
		private bool m_exclude;

		// 
		//     Constructs the event args from a file name specified in ANSI.
		//  
		public unsafe ToBeAddedEventArgs(sbyte *fileName, uint fileSize) {
			// Sizes are uint, so the value wraps for files of 4 GiB or larger.
			m_fileSize = fileSize;
			// Files are included by default. A handler must set Exclude to skip one.
			m_exclude = false;

			// The name is converted from ANSI on construction, so the native buffer only needs to
			// live for the duration of this call.
			m_fileName = CkMarshal.AnsiToString(fileName);
		}

		// 
		//     Retrieves the name of the file that will be added.
		//  
		public string FileName {
			get { return m_fileName; }
		}

		// 
		//     Retrieves the size of the file that will be added.
		//  
		public uint FileSize {
			get { return m_fileSize; }
		}

		// 
		//     Choose to exclude a file by setting Exclude to true
		//     in the event callback.
		//  
		public bool Exclude {
			[return:MarshalAs(UnmanagedType.U1)]
			get { return m_exclude; }
			[param:MarshalAs(UnmanagedType.U1)]
			set { m_exclude = value; }
		}

		// Suppresses finalization of this object.
		public void cio() {
			GC.SuppressFinalize(this);
		}
	}


	// 
	//    Event args containing information about a file to be unzipped, and
	//    an optional boolean option to indicate that the file should be excluded.
	//  
	public class ToBeUnzippedEventArgs : EventArgs {

		private string m_fileName;
		private uint m_compressedSize;
		private uint m_fileSize;
		private bool m_exclude;

		// 
		//     Constructs the event args from a file name specified in ANSI.
		//  
		public unsafe ToBeUnzippedEventArgs(sbyte *fileName, uint compressedSize, uint fileSize) {
			// Both sizes are uint. A file of 4 GiB or more wraps; for example 4,294,967,297 bytes
			// reads as 1.
			m_compressedSize = compressedSize;
			m_fileSize = fileSize;
			// Unzipping proceeds for every entry unless a handler sets Exclude.
			m_exclude = false;

			// The string is copied here, so the pointer does not need to outlive the event.
			m_fileName = CkMarshal.AnsiToString(fileName);
		}

		// 
		//     Retrieves the name of the file that will be unzipped.
		//  
		public string FileName {
			get { return m_fileName; }
		}

		// 
		//     Retrieves the size of the compressed file that will be unzipped.
		//  
		public uint CompressedSize {
			get { return m_compressedSize; }
		}

		// 
		//     Retrieves the size of the file that will be unzipped.
		//  
		public uint FileSize {
			get { return m_fileSize; }
		}

		// 
		//     Choose to exclude a file by setting Exclude to true
		//     in the event callback.
		//  
		public bool Exclude {
			[return:MarshalAs(UnmanagedType.U1)]
			get { return m_exclude; }
			[param:MarshalAs(UnmanagedType.U1)]
			set { m_exclude = value; }
		}

		// Suppresses finalization of this object.
		public void cip() {
			GC.SuppressFinalize(this);
		}
	}


	// 
	//    Event args containing information about a file to be zipped, and
	//    an optional boolean option to indicate that the file should be excluded.
	//  
	public class ToBeZippedEventArgs : EventArgs {

		private string m_fileName;
		private uint m_fileSize;
		private bool m_exclude;

		// 
		//     Constructs the event args from a file name specified in ANSI.
		//  
		public unsafe ToBeZippedEventArgs(sbyte *fileName, uint fileSize) {
			m_fileSize = fileSize;
			m_exclude = false;

			// Copied into a managed string at construction, as in the other event args.
			m_fileName = CkMarshal.AnsiToString(fileName);
		}

		// 
		//     Retrieves the name of the file that will be zipped.
		//  
		public string FileName {
			get { return m_fileName; }
		}

		// 
		//     Retrieves the size of the file that will be zipped.
		//  
		public uint FileSize {
			get { return m_fileSize; }
		}

		// 
		//     Choose to exclude a file by setting Exclude to true
		//     in the event callback.
		//  
		public bool Exclude {
			[return:MarshalAs(UnmanagedType.U1)]
			get { return m_exclude; }
			[param:MarshalAs(UnmanagedType.U1)]
			set { m_exclude = value; }
		}

		// Suppresses finalization of this object.
		public void ciq() {
			GC.SuppressFinalize(this);
		}
	}

    /// <summary>
    /// Wraps the native ClsZ object. Its Dispose frees only a block it allocated itself.
    /// </summary>
    public class UnixCompress : IDisposable {
		//    Internal member variables
		private unsafe ClsZ *m_z;
		private bool m_owned;

		/// <summary>
		/// Adopts the given pointer without copying it or taking ownership.
		/// </summary>
		public unsafe UnixCompress(void *impl) {
			m_z = (ClsZ *)impl;
		}

		public unsafe UnixCompress() {
			// Allocate memory for the internal object and construct it in place.
			// The memory is released if construction fails.
			ClsZ *mem = (ClsZ *)Module1.@new(40u);
			// Construction is inside try so that the 40-byte raw block is freed if
			// UnixCompress_Construct throws.
			bool constructed = false;
			ClsZ *impl;
			try {
			if (mem != null) {
				impl = Module1.UnixCompress_Construct(mem);
			}
			else {
				impl = null;
			}
			constructed = true;
			}
			finally {
			if (!constructed) {
				Module1.delete((void *)mem);
			}
			}
			// m_z is null when the allocation fails.
			m_z = impl;
			m_owned = true;
		}

		// Dispose method
		public unsafe virtual void Dispose() {
			// Frees only the block this wrapper allocated itself. An adopted handle stays
			// with its owner.
			if (m_owned && m_z != null) {
				Module1.delete((void *)m_z);
				m_z = null;
			}
		}

		// GetImplementation is used internally only, but it is public anyway.
		// It allows for access of a wrapper class's internal object pointer.
		public unsafe void *GetImplementation() {
			return m_z;
		}

		// Suppresses finalization of this object.
		public void cir() {
			GC.SuppressFinalize(this);
		}
   }


	// 
	//    Event args containing the percentage completed progress info for unzipping.
	//    A boolean Abort property may be set to True to abort the unzip operation.
	//  
	public class UnzipPercentDoneEventArgs : EventArgs {

		private int m_percentDone;        // in the range 0 to 100
		private bool m_abort;

		// 
		//     Constructs the UnzipPercentDoneEventArgs object.  No action is required by the application.
		//  
		public UnzipPercentDoneEventArgs(int pctDone) {
			// pctDone is stored without validation, so values outside 0 to 100 pass through
			// unchanged.
			m_percentDone = pctDone;
			// Abort starts false. The unzip continues unless a handler sets it.
			m_abort = false;
		}

		// 
		//     Can be examined by the application to find the current percentage completed progress (in the range of 0 to 100).
		//  
		public int PercentDone {
			get { return m_percentDone; }
		}

		// 
		//     Can be set to True/False in the event callback
		//     to either abort or continue the unzip operation. The default value of this property is False.
		//  
		public bool Abort {
			[return:MarshalAs(UnmanagedType.U1)]
			get { return m_abort; }
			[param:MarshalAs(UnmanagedType.U1)]
			set { m_abort = value; }
		}

		// Suppresses finalization of this object.
		public void cis() {
			GC.SuppressFinalize(this);
		}


	}


	// 
	//    Event args containing the percentage completed progress info for zipping.
	//    A boolean Abort property may be set to True to abort the zip operation.
	//  
	public class WriteZipPercentDoneEventArgs : EventArgs {

		private int m_percentDone;       //  in the range 0 to 100
		private bool m_abort;

		// 
		//     Constructs the WriteZipPercentDoneEventArgs object.  No action is required by the application.
		//  
		public WriteZipPercentDoneEventArgs(int pctDone) {
			// No range check is made here either. The 0 to 100 range depends on the caller.
			m_percentDone = pctDone;
			// The zip is aborted only if a handler sets Abort to true.
			m_abort = false;
		}

		// 
		//     Can be examined by the application to find the current percentage completed progress (in the range of 0 to 100).
		//  
		public int PercentDone {
			get { return m_percentDone; }
		}

		// 
		//     Can be set to True/False in the event callback
		//     to either abort or continue the zip operation. The default value of this property is False.
		//  
		public bool Abort {
			[return:MarshalAs(UnmanagedType.U1)]
			get { return m_abort; }
			[param:MarshalAs(UnmanagedType.U1)]
			set { m_abort = value; }
		}

		// Suppresses finalization of this object.
		public void cit() {
			GC.SuppressFinalize(this);
		}
	}

}
