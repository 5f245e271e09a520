/*
 * Holds a native gzip handle, either created in the constructor or adopted from a caller's
 * pointer, and returns it raw through GetImplementation.
 */
using System;
namespace Chilkat {
	public class Gzip : IDisposable {
		private unsafe ClsGzip *m_gzip;
		unsafe
		public Gzip (void *impl)
			: base()
		{
			m_gzip = (ClsGzip *) impl;
		}
		public unsafe Gzip ()
			: base()
		{
			m_gzip = Global.Chilkat_ClsGzip_Create();
		}
		public virtual void Dispose ()
		{
		}
		unsafe
		public void *GetImplementation ()
		{
			return m_gzip;
		}
		~Gzip()
        {
			Dispose();
        }
	}
}
