/*
 * Wraps a native FTP handle created in the constructor. It forwards connection control, port,
 * passive mode, proxy use and directory-listing queries to Global functions with that handle
 * first. Every member returns the native result unchanged, and nothing is cached on the managed
 * side.
 */
using System;
namespace Chilkat {
	public class Ftp : IDisposable {
		private unsafe ClsFtp *m_ftp;
		public unsafe Ftp ()
			: base()
		{
			m_ftp = Global.Chilkat_ClsFtp_Create();
		}
		public virtual void Dispose ()
		{
		}
		unsafe
		public bool IsConnected {
			get {
				return Global.Chilkat_ClsFtp_get_IsConnected(m_ftp);
			}
		}
		unsafe
		public bool Disconnect ()
		{
			return Global.Chilkat_ClsFtp_Disconnect(m_ftp);
		}
		unsafe
		public bool Connect ()
		{
			return Global.Chilkat_ClsFtp_Connect(m_ftp);
		}
		unsafe
		public int Port {
			get {
				return Global.Chilkat_ClsFtp_get_Port(m_ftp);
			}
			set {
				Global.Chilkat_ClsFtp_put_Port(m_ftp, value);
			}
		}
		unsafe
		public bool Passive {
			get {
				return Global.Chilkat_ClsFtp_get_Passive(m_ftp);
			}
			set {
				Global.Chilkat_ClsFtp_put_Passive(m_ftp, value);
			}
		}
		/// <summary>
		/// The index is forwarded without a range check; GetIsDirectory behaves the same way.
		/// </summary>
		unsafe
		public int GetSize (int index)
		{
			return Global.Chilkat_ClsFtp_GetSize(m_ftp, index);
		}
		unsafe
		public bool GetIsDirectory (int index)
		{
			return Global.Chilkat_ClsFtp_GetIsDirectory(m_ftp, index);
		}
		/// <summary>
		/// Exposed as a method named like a property getter rather than as a property, so callers
		/// must invoke it with parentheses.
		/// </summary>
		unsafe
		public int get_NumFilesAndDirs ()
		{
			return Global.Chilkat_ClsFtp_get_NumFilesAndDirs(m_ftp);
		}
		unsafe
		public bool UseIEProxy {
			get {
				return Global.Chilkat_ClsFtp_get_UseIEProxy(m_ftp);
			}
			set {
				Global.Chilkat_ClsFtp_put_UseIEProxy(m_ftp, value);
			}
		}
		/// <summary>
		/// The finalizer only calls Dispose.
		/// </summary>
		~Ftp()
        {
			Dispose();
        }
	}
}
