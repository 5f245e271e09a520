using System;
namespace Chilkat {
	/// <summary>
	/// Wraps a native FTP handle; settings and listing queries pass straight to native code.
	/// </summary>
	public class Ftp : IDisposable {
		private unsafe ClsFtp *m_ftp;
		public unsafe Ftp ()
			: base()
		{
			ClsFtp* impl = (ClsFtp*) Global.Chilkat_ClsFtp_Create();
			m_ftp = impl;
		}
		public virtual void Dispose ()
		{
		}
		unsafe
		public bool IsConnected {
			get {
				bool retval = Global.Chilkat_ClsFtp_get_IsConnected(m_ftp);
				return retval;
			}
		}
		unsafe
		public bool Disconnect ()
		{
			bool retval = Global.Chilkat_ClsFtp_Disconnect(m_ftp);
			return retval;
		}
		unsafe
		public bool Connect ()
		{
			bool retval = Global.Chilkat_ClsFtp_Connect(m_ftp);
			return retval;
		}
		unsafe
		public int Port {
			get {
				int retval = Global.Chilkat_ClsFtp_get_Port(m_ftp);
				return retval;
			}
			set {
				Global.Chilkat_ClsFtp_put_Port(m_ftp, value);
			}
		}
		unsafe
		public bool Passive {
			get {
				bool retval = Global.Chilkat_ClsFtp_get_Passive(m_ftp);
				return retval;
			}
			set {
				Global.Chilkat_ClsFtp_put_Passive(m_ftp, value);
			}
		}
		/// <summary>
		/// The index refers to the current listing; its bounds are checked only by native code.
		/// </summary>
		unsafe
		public int GetSize (int index)
		{
			int retval = Global.Chilkat_ClsFtp_GetSize(m_ftp, index);
			return retval;
		}
		unsafe
		public bool GetIsDirectory (int index)
		{
			bool retval = Global.Chilkat_ClsFtp_GetIsDirectory(m_ftp, index);
			return retval;
		}
		/// <summary>
		/// Exposed as a method here, while Ftp2 exposes the same count as a property.
		/// </summary>
		unsafe
		public int get_NumFilesAndDirs ()
		{
			int retval = Global.Chilkat_ClsFtp_get_NumFilesAndDirs(m_ftp);
			return retval;
		}
		unsafe
		public bool UseIEProxy {
			get {
				bool retval = Global.Chilkat_ClsFtp_get_UseIEProxy(m_ftp);
				return retval;
			}
			set {
				Global.Chilkat_ClsFtp_put_UseIEProxy(m_ftp, value);
			}
		}
		~Ftp()
        {
			Dispose();
        }
	}
}
