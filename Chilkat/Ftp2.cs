/*
 * Wraps a native FTP handle created in the constructor. It forwards connection control, session
 * logging, port, passive mode, timeouts, transfer type and listing queries to Global functions
 * with that handle first. Property getters and setters read and write native state directly, so a
 * value set here is what the next native call sees. Nothing is cached on the managed side.
 */
using System;
namespace Chilkat {
	public class Ftp2 : IDisposable {
		private unsafe ClsFtp2 *m_ftp;
		public unsafe Ftp2 ()
			: base()
		{
			m_ftp = Global.Chilkat_ClsFtp2_Create();
		}
		public virtual void Dispose ()
		{
		}
		unsafe
		public bool Disconnect ()
		{
			return Global.Chilkat_ClsFtp2_Disconnect(m_ftp);
		}
		unsafe
		public bool Connect ()
		{
			return Global.Chilkat_ClsFtp2_Connect(m_ftp);
		}
		unsafe
		public bool IsConnected {
			get {
				return Global.Chilkat_ClsFtp2_get_IsConnected(m_ftp);
			}
		}
		/// <summary>
		/// Forwards the clear request; KeepSessionLog below controls whether logging continues
		/// afterwards.
		/// </summary>
		unsafe
		public void ClearSessionLog ()
		{
			Global.Chilkat_ClsFtp2_ClearSessionLog(m_ftp);
		}
		unsafe
		public bool KeepSessionLog {
			get {
				return Global.Chilkat_ClsFtp2_get_KeepSessionLog(m_ftp);
			}
			set {
				Global.Chilkat_ClsFtp2_put_KeepSessionLog(m_ftp, value);
			}
		}
		unsafe
		public int Port {
			get {
				return Global.Chilkat_ClsFtp2_get_Port(m_ftp);
			}
			set {
				Global.Chilkat_ClsFtp2_put_Port(m_ftp, value);
			}
		}
		unsafe
		public bool Passive {
			get {
				return Global.Chilkat_ClsFtp2_get_Passive(m_ftp);
			}
			set {
				Global.Chilkat_ClsFtp2_put_Passive(m_ftp, value);
			}
		}
		/// <summary>
		/// The index is passed through without a range check; GetIsDirectory behaves the same way.
		/// </summary>
		unsafe
		public int GetSize (int index)
		{
			return Global.Chilkat_ClsFtp2_GetSize(m_ftp, index);
		}
		/// <summary>
		/// The value is stored and read by native code as given; no unit or range is enforced here.
		/// ConnectTimeout behaves the same way.
		/// </summary>
		unsafe
		public int ReadTimeout {
			get {
				return Global.Chilkat_ClsFtp2_get_ReadTimeout(m_ftp);
			}
			set {
				Global.Chilkat_ClsFtp2_put_ReadTimeout(m_ftp, value);
			}
		}
		unsafe
		public int ConnectTimeout {
			get {
				return Global.Chilkat_ClsFtp2_get_ConnectTimeout(m_ftp);
			}
			set {
				Global.Chilkat_ClsFtp2_put_ConnectTimeout(m_ftp, value);
			}
		}
		unsafe
		public bool GetIsDirectory (int index)
		{
			return Global.Chilkat_ClsFtp2_GetIsDirectory(m_ftp, index);
		}
		/// <summary>
		/// Unlike Ftp, this count is a real read-only property.
		/// </summary>
		unsafe
		public int NumFilesAndDirs {
			get {
				return Global.Chilkat_ClsFtp2_get_NumFilesAndDirs(m_ftp);
			}
		}
		/// <summary>
		/// Both transfer-type setters return the native success flag unchanged.
		/// </summary>
		unsafe
		public bool SetTypeBinary ()
		{
			return Global.Chilkat_ClsFtp2_SetTypeBinary(m_ftp);
		}
		unsafe
		public bool SetTypeAscii ()
		{
			return Global.Chilkat_ClsFtp2_SetTypeAscii(m_ftp);
		}
		/// <summary>
		/// The finalizer only calls Dispose.
		/// </summary>
		~Ftp2()
        {
			Dispose();
        }
	}
}
