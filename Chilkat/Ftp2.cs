using System;
namespace Chilkat {
	/// <summary>
	/// Wraps a native FTP2 handle; unlike Ftp it adds timeouts, session logging and transfer type.
	/// </summary>
	public class Ftp2 : IDisposable {
		private unsafe ClsFtp2 *m_ftp;
		public unsafe Ftp2 ()
			: base()
		{
			ClsFtp2* impl = (ClsFtp2*) Global.Chilkat_ClsFtp2_Create();
			m_ftp = impl;
		}
		public virtual void Dispose ()
		{
		}
		unsafe
		public bool Disconnect ()
		{
			bool retval = Global.Chilkat_ClsFtp2_Disconnect(m_ftp);
			return retval;
		}
		unsafe
		public bool Connect ()
		{
			bool retval = Global.Chilkat_ClsFtp2_Connect(m_ftp);
			return retval;
		}
		unsafe
		public bool IsConnected {
			get {
				bool retval = Global.Chilkat_ClsFtp2_get_IsConnected(m_ftp);
				return retval;
			}
		}
		/// <summary>
		/// Clears the log kept while KeepSessionLog is true.
		/// </summary>
		unsafe
		public void ClearSessionLog ()
		{
			Global.Chilkat_ClsFtp2_ClearSessionLog(m_ftp);
		}
		unsafe
		public bool KeepSessionLog {
			get {
				bool retval = Global.Chilkat_ClsFtp2_get_KeepSessionLog(m_ftp);
				return retval;
			}
			set {
				Global.Chilkat_ClsFtp2_put_KeepSessionLog(m_ftp, value);
			}
		}
		unsafe
		public int Port {
			get {
				int retval = Global.Chilkat_ClsFtp2_get_Port(m_ftp);
				return retval;
			}
			set {
				Global.Chilkat_ClsFtp2_put_Port(m_ftp, value);
			}
		}
		unsafe
		public bool Passive {
			get {
				bool retval = Global.Chilkat_ClsFtp2_get_Passive(m_ftp);
				return retval;
			}
			set {
				Global.Chilkat_ClsFtp2_put_Passive(m_ftp, value);
			}
		}
		unsafe
		public int GetSize (int index)
		{
			int retval = Global.Chilkat_ClsFtp2_GetSize(m_ftp, index);
			return retval;
		}
		/// <summary>
		/// The value is passed to native code unchanged; its unit and range are set there.
		/// </summary>
		unsafe
		public int ReadTimeout {
			get {
				int retval = Global.Chilkat_ClsFtp2_get_ReadTimeout(m_ftp);
				return retval;
			}
			set {
				Global.Chilkat_ClsFtp2_put_ReadTimeout(m_ftp, value);
			}
		}
		unsafe
		public int ConnectTimeout {
			get {
				int retval = Global.Chilkat_ClsFtp2_get_ConnectTimeout(m_ftp);
				return retval;
			}
			set {
				Global.Chilkat_ClsFtp2_put_ConnectTimeout(m_ftp, value);
			}
		}
		unsafe
		public bool GetIsDirectory (int index)
		{
			bool retval = Global.Chilkat_ClsFtp2_GetIsDirectory(m_ftp, index);
			return retval;
		}
		/// <summary>
		/// Use as the upper bound for GetSize and GetIsDirectory indexes, which are not checked
		/// here.
		/// </summary>
		unsafe
		public int NumFilesAndDirs {
			get {
				int retval = Global.Chilkat_ClsFtp2_get_NumFilesAndDirs(m_ftp);
				return retval;
			}
		}
		/// <summary>
		/// Transfer type is changed on the native side; the return reports whether that succeeded.
		/// </summary>
		unsafe
		public bool SetTypeBinary ()
		{
			bool retval = Global.Chilkat_ClsFtp2_SetTypeBinary(m_ftp);
			return retval;
		}
		unsafe
		public bool SetTypeAscii ()
		{
			bool retval = Global.Chilkat_ClsFtp2_SetTypeAscii(m_ftp);
			return retval;
		}
		~Ftp2()
        {
			Dispose();
        }
	}
}
