namespace Chilkat {
	using System;
	using System.Runtime.InteropServices.ComTypes;

	// Pfx wraps the ClsPfx class.
	public class Pfx : IDisposable {

		//    Internal member variables
		private unsafe ClsPfx *m_pfx;


		// 
		//     Pfx constructor
		public unsafe Pfx() {
			// Allocate memory for the internal object and construct it in place.
			// The memory is released if construction fails.
			ClsPfx *mem = (ClsPfx *)Module1.@new(32u);
			// Same pattern as the Mht constructor, with a 32-byte block: the memory is freed only
			// when construction throws.
			bool constructed = false;
			ClsPfx *impl;
			try {
			if (mem != null) {
				impl = Module1.Pfx_Construct(mem);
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
			// m_pfx is null if the allocation failed. Dispose releases it.
			m_pfx = impl;
		}

		// Dispose method
		public unsafe virtual void Dispose() {
			if (m_pfx != null) {
				Module1.delete((void *)m_pfx);
				m_pfx = null;
			}
		}

		// Suppresses finalization of this object.
		public void cin() {
			GC.SuppressFinalize(this);
		}

	}

}
