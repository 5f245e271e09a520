using System;
namespace Chilkat {
	/// <summary>
	/// Wraps a native crypt handle, either adopted from an existing pointer or created fresh.
	/// </summary>
	public class Crypt2 : IDisposable {
		private unsafe ClsCrypt *m_crypt;
		unsafe
		public Crypt2 (void *impl)
			: base()
		{
			// Adopts the pointer as given, including null; no copy is made.
			m_crypt = (ClsCrypt *) impl;
		}
		public unsafe Crypt2 ()
			: base()
		{
			ClsCrypt* impl = (ClsCrypt*) Global.Chilkat_ClsCrypt_Create();
			m_crypt = impl;
		}
		public virtual void Dispose ()
		{
		}
		unsafe
		public void *GetImplementation ()
		{
			return m_crypt;
		}
		/// <summary>
		/// Returns false without a native call when the Csp or its handle is null.
		/// </summary>
		unsafe
		public bool SetCSP (Csp csp)
		{
			if (csp == null) {
				return false;
			}
			ClsCSP* v1 = (ClsCSP*) csp.GetImplementation();
			if (v1 == null) {
				return false;
			}
			bool retval = Global.Chilkat_ClsCrypt_SetCSP(m_crypt, v1);
			return retval;
		}
		unsafe
		public Cert GetLastCert ()
		{
			void *retobj = Global.Chilkat_ClsCrypt_GetLastCert(m_crypt);
			// A null native result yields null rather than an empty Cert.
			Cert obj = (retobj != null) ? new Cert(retobj) : null;
			return obj;
		}
		/// <summary>
		/// A null cert or null handle silently does nothing; no result reports whether the cert was
		/// set.
		/// </summary>
		unsafe
		public void SetEncryptCert (Cert cert)
		{
			if (cert != null) {
				ClsCert* v1 = (ClsCert*) cert.GetImplementation();
				if (v1 != null) {
					Global.Chilkat_ClsCrypt_SetEncryptCert(m_crypt, v1);
				}
			}
		}
		unsafe
		public void SetSigningCert (Cert cert)
		{
			if (cert != null) {
				ClsCert* v1 = (ClsCert*) cert.GetImplementation();
				if (v1 != null) {
					Global.Chilkat_ClsCrypt_SetSigningCert(m_crypt, v1);
				}
			}
		}
		unsafe
		public void SetVerifyCert (Cert cert)
		{
			if (cert != null) {
				ClsCert* v1 = (ClsCert*) cert.GetImplementation();
				if (v1 != null) {
					Global.Chilkat_ClsCrypt_SetVerifyCert(m_crypt, v1);
				}
			}
		}
		unsafe
		public int PaddingScheme {
			get {
				int retval = Global.Chilkat_ClsCrypt_get_PaddingScheme(m_crypt);
				return retval;
			}
			set {
				Global.Chilkat_ClsCrypt_put_PaddingScheme(m_crypt, value);
			}
		}
		unsafe
		public int KeyLength {
			get {
				int retval = Global.Chilkat_ClsCrypt_get_KeyLength(m_crypt);
				return retval;
			}
			set {
				Global.Chilkat_ClsCrypt_put_KeyLength(m_crypt, value);
			}
		}
		~Crypt2()
        {
			Dispose();
        }
	}
}
