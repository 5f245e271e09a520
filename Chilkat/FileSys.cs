/*
 * Creates a native file-system handle through Global when constructed and holds it in a private
 * field.
 */
using System;
namespace Chilkat {
	public class FileSys : IDisposable {
		private unsafe ClsFileSys *m_fs;
		public unsafe FileSys ()
			: base()
		{
			m_fs = Global.Chilkat_ClsFileSys_Create();
		}
		public virtual void Dispose ()
		{
		}
		~FileSys()
        {
			Dispose();
        }
	}
}
