/*
 * Wraps a native crypt handle and forwards CSP, certificate, padding and key-length settings to
 * Global functions, passing that handle first on every call. The handle is either created by the
 * parameterless constructor or adopted from a pointer the caller supplies. Csp and Cert arguments
 * are unwrapped to their own native handles through GetImplementation before being handed over.
 */
using System;
namespace Chilkat {
	public class Crypt2 : IDisposable {
		private unsafe ClsCrypt *m_crypt;
		/// <summary>
		/// Adopts the given native pointer exactly as passed, with no null check, so every later
		/// call forwards whatever pointer arrived here.
		/// </summary>
		unsafe
		public Crypt2 (void *impl)
			: base()
		{
			m_crypt = (ClsCrypt *) impl;
		}
		public unsafe Crypt2 ()
			: base()
		{
			m_crypt = Global.Chilkat_ClsCrypt_Create();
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
		/// Returns false without touching native code when the Csp is null or its handle is null;
		/// otherwise it returns the native result unchanged.
		/// </summary>
		unsafe
		public bool SetCSP (Csp csp)
		{
			if (csp == null) {
				return false;
			}
			ClsCSP* cspImpl = (ClsCSP*) csp.GetImplementation();
			if (cspImpl == null) {
				return false;
			}
			return Global.Chilkat_ClsCrypt_SetCSP(m_crypt, cspImpl);
		}
		/// <summary>
		/// A null native result becomes null rather than a Cert wrapped around a null pointer.
		/// </summary>
		unsafe
		public Cert GetLastCert ()
		{
			void *retobj = Global.Chilkat_ClsCrypt_GetLastCert(m_crypt);
			return (retobj != null) ? new Cert(retobj) : null;
		}
		/// <summary>
		/// A null Cert, or a Cert whose handle is null, is ignored without any signal.
		/// SetSigningCert and SetVerifyCert use the same guard.
		/// </summary>
		unsafe
		public void SetEncryptCert (Cert cert)
		{
			if (cert != null) {
				ClsCert* certImpl = (ClsCert*) cert.GetImplementation();
				if (certImpl != null) {
					Global.Chilkat_ClsCrypt_SetEncryptCert(m_crypt, certImpl);
				}
			}
		}
		unsafe
		public void SetSigningCert (Cert cert)
		{
			if (cert != null) {
				ClsCert* certImpl = (ClsCert*) cert.GetImplementation();
				if (certImpl != null) {
					Global.Chilkat_ClsCrypt_SetSigningCert(m_crypt, certImpl);
				}
			}
		}
		unsafe
		public void SetVerifyCert (Cert cert)
		{
			if (cert != null) {
				ClsCert* certImpl = (ClsCert*) cert.GetImplementation();
				if (certImpl != null) {
					Global.Chilkat_ClsCrypt_SetVerifyCert(m_crypt, certImpl);
				}
			}
		}
		unsafe
		public int PaddingScheme {
			get {
				return Global.Chilkat_ClsCrypt_get_PaddingScheme(m_crypt);
			}
			set {
				Global.Chilkat_ClsCrypt_put_PaddingScheme(m_crypt, value);
			}
		}
		unsafe
		public int KeyLength {
			get {
				return Global.Chilkat_ClsCrypt_get_KeyLength(m_crypt);
			}
			set {
				Global.Chilkat_ClsCrypt_put_KeyLength(m_crypt, value);
			}
		}
		/// <summary>
		/// The finalizer only calls Dispose.
		/// </summary>
		~Crypt2()
        {
			Dispose();
        }
	}
}
