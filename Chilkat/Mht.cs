namespace Chilkat {
	using System;
	using System.Runtime.InteropServices;
	using System.Runtime.InteropServices.ComTypes;

	// Mht wraps the ClsMht class.
	public class Mht : IDisposable {

		//    Internal member variables
		private unsafe ClsMht *m_mht;
		private bool m_owned;


		// 
		//    Internally used constructor.
		//  
		public unsafe Mht(void *impl) {
			// Wraps an existing native pointer without taking any ownership step. A null pointer
			// is stored as is.
			m_mht = (ClsMht *)impl;
		}

		// 
		//     Mht constructor
		public unsafe Mht() {
			// Allocate memory for the internal object and construct it in place.
			// The memory is released if construction fails.
			ClsMht *mem = (ClsMht *)Module1.@new(256u);
			// The flag stays false only if Mht_Construct throws. In that case the finally block
			// frees the raw 256-byte allocation, so it is not leaked.
			bool constructed = false;
			ClsMht *impl;
			try {
			if (mem != null) {
				impl = Module1.Mht_Construct(mem);
			}
			else {
				// If the allocation returns null, m_mht ends up null, and later calls pass that
				// null to native code.
				impl = null;
			}
			constructed = true;
			}
			finally {
			if (!constructed) {
				Module1.delete((void *)mem);
			}
			}
			// The assignment is reached only after a construction that did not throw.
			m_mht = impl;
			m_owned = true;
		}

		// Dispose method
		public unsafe virtual void Dispose() {
			// Frees only the block this wrapper allocated itself. An adopted handle stays
			// with its owner.
			if (m_owned && m_mht != null) {
				Module1.delete((void *)m_mht);
				m_mht = null;
			}
		}

		// GetImplementation is used internally only, but it is public anyway.
		// It allows for access of a wrapper class's internal object pointer.
		public unsafe void *GetImplementation() {
			// Returns the raw pointer. The caller must not free it, since this wrapper is still
			// using it.
			return m_mht;
		}



		// 
		//     Sets all properties to the default values.
		//  
		public unsafe void RestoreDefaults() {
			Module1.Mht_RestoreDefaults(m_mht);
		}

		// 
		//     Indicates whether MHT scripts take priority over html bodies.
		//  
		public unsafe bool PreferMHTScripts {
			[return:MarshalAs(UnmanagedType.U1)]
			get { return Module1.Mht_GetPreferMHTScripts(m_mht); }
			[param:MarshalAs(UnmanagedType.U1)]
			set { Module1.Mht_PutPreferMHTScripts(m_mht,value); }
		}

		// 
		//     For HTML email - If set to True, the scripts will be removed.
		//  
		public unsafe bool NoScripts {
			[return:MarshalAs(UnmanagedType.U1)]
			get { return Module1.Mht_GetNoScripts(m_mht); }
			[param:MarshalAs(UnmanagedType.U1)]
			set { Module1.Mht_PutNoScripts(m_mht,value); }
		}

		// 
		//     For HTML email - If set to True, the images will be loaded from the web and embedded
		//     in the HTML.
		//  
		public unsafe bool EmbedImages {
			[return:MarshalAs(UnmanagedType.U1)]
			get { return Module1.Mht_GetEmbedImages(m_mht); }
			[param:MarshalAs(UnmanagedType.U1)]
			set { Module1.Mht_PutEmbedImages(m_mht,value); }
		}

		// 
		//     Debugging - whether to log while "cleaning" tags
		//  
		public unsafe bool DebugTagCleaning {
			[return:MarshalAs(UnmanagedType.U1)]
			get { return Module1.Mht_GetDebugTagCleaning(m_mht); }
			[param:MarshalAs(UnmanagedType.U1)]
			set { Module1.Mht_PutDebugTagCleaning(m_mht,value); }
		}

		// Suppresses finalization of this object.
		public void cim() {
			GC.SuppressFinalize(this);
		}
	}
}
