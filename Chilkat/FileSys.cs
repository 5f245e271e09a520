using System;
namespace Chilkat {
	/// <summary>
	/// Holds a native file-system handle that no member here uses.
	/// </summary>
	public class FileSys : IDisposable {
		private unsafe ClsFileSys *m_fs;
		public unsafe FileSys ()
			: base()
		{
			ClsFileSys* impl = (ClsFileSys*) Global.Chilkat_ClsFileSys_Create();
			m_fs = impl;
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
