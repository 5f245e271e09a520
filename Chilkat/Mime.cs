/*
 * Wraps a native MIME handle and passes it first to each Global call for building structure,
 * testing content type, handling signatures and encryption, and reading counts. Parts and
 * certificates come back as new Mime or Cert wrappers around the returned pointers, or as null
 * when native code returns null. Other Mime arguments are unwrapped by reading their private
 * m_mime field directly, while Cert and Csp arguments go through GetImplementation.
 */
using System;
namespace Chilkat {
	public class Mime : IDisposable {
		private unsafe ClsMime *m_mime;
		/// <summary>
		/// Adopts the pointer as given; GetPart uses this constructor to wrap the child parts
		/// returned by native code.
		/// </summary>
		unsafe
		public Mime (void *impl)
			: base()
		{
			m_mime = (ClsMime *) impl;
		}
		public unsafe Mime ()
			: base()
		{
			m_mime = Global.Chilkat_ClsMime_Create();
		}
		public virtual void Dispose ()
		{
		}
		unsafe
		public void *GetImplementation ()
		{
			return m_mime;
		}
		/// <summary>
		/// This and the following counts are read-only and go to native code on every read.
		/// </summary>
		unsafe
		public int NumHeaderFields {
			get {
				return Global.Chilkat_ClsMime_get_NumHeaderFields(m_mime);
			}
		}
		unsafe
		public int NumSignerCerts {
			get {
				return Global.Chilkat_ClsMime_get_NumSignerCerts(m_mime);
			}
		}
		unsafe
		public int NumEncryptCerts {
			get {
				return Global.Chilkat_ClsMime_get_NumEncryptCerts(m_mime);
			}
		}
		/// <summary>
		/// The getter and setter forward straight to native state, as UseMmDescription does below.
		/// </summary>
		unsafe
		public bool UnwrapExtras {
			get {
				return Global.Chilkat_ClsMime_get_UnwrapExtras(m_mime);
			}
			set {
				Global.Chilkat_ClsMime_put_UnwrapExtras(m_mime, value);
			}
		}
		unsafe
		public int NumParts {
			get {
				return Global.Chilkat_ClsMime_get_NumParts(m_mime);
			}
		}
		unsafe
		public bool UseMmDescription {
			get {
				return Global.Chilkat_ClsMime_get_UseMmDescription(m_mime);
			}
			set {
				Global.Chilkat_ClsMime_put_UseMmDescription(m_mime, value);
			}
		}
		/// <summary>
		/// Returns false only for a null Csp; a Csp whose handle is null is still passed on to
		/// native code.
		/// </summary>
		unsafe
		public bool SetCSP (Csp csp)
		{
			if (csp == null) {
				return false;
			}
			ClsCSP* cspImpl = (ClsCSP*) csp.GetImplementation();
			return Global.Chilkat_ClsMime_SetCSP(m_mime, cspImpl);
		}
		/// <summary>
		/// Reads the other Mime's handle from its private field and passes it with this object's
		/// handle to the native append call.
		/// </summary>
		unsafe
		public bool AppendPart (Mime mime)
		{
			ClsMime* mimeImpl = mime.m_mime;
			return Global.Chilkat_ClsMime_AppendPart(m_mime, mimeImpl);
		}
		/// <summary>
		/// Each of the three NewMultipart methods forwards to native code and returns its bool
		/// unchanged.
		/// </summary>
		unsafe
		public bool NewMultipartMixed ()
		{
			return Global.Chilkat_ClsMime_NewMultipartMixed(m_mime);
		}
		unsafe
		public bool NewMultipartRelated ()
		{
			return Global.Chilkat_ClsMime_NewMultipartRelated(m_mime);
		}
		unsafe
		public bool NewMultipartAlternative ()
		{
			return Global.Chilkat_ClsMime_NewMultipartAlternative(m_mime);
		}
		/// <summary>
		/// A null argument gives false before native code runs; otherwise the other object's
		/// private handle is forwarded.
		/// </summary>
		unsafe
		public bool NewMessageRfc822 (Mime mimeObject)
		{
			if (mimeObject == null) {
				return false;
			}
			ClsMime* impl = mimeObject.m_mime;
			return Global.Chilkat_ClsMime_NewMessageRfc822(m_mime, impl);
		}
		/// <summary>
		/// The index is forwarded without a range check in managed code.
		/// </summary>
		unsafe
		public bool RemovePart (int index)
		{
			return Global.Chilkat_ClsMime_RemovePart(m_mime, index);
		}
		/// <summary>
		/// This and every Is predicate below query native code on each call and cache nothing here.
		/// </summary>
		unsafe
		public bool IsMultipart ()
		{
			return Global.Chilkat_ClsMime_IsMultipart(m_mime);
		}
		unsafe
		public bool IsPlainText ()
		{
			return Global.Chilkat_ClsMime_IsPlainText(m_mime);
		}
		unsafe
		public bool IsHtml ()
		{
			return Global.Chilkat_ClsMime_IsHtml(m_mime);
		}
		unsafe
		public bool IsXml ()
		{
			return Global.Chilkat_ClsMime_IsXml(m_mime);
		}
		unsafe
		public bool IsSigned ()
		{
			return Global.Chilkat_ClsMime_IsSigned(m_mime);
		}
		unsafe
		public bool IsEncrypted ()
		{
			return Global.Chilkat_ClsMime_IsEncrypted(m_mime);
		}
		unsafe
		public bool IsMultipartMixed ()
		{
			return Global.Chilkat_ClsMime_IsMultipartMixed(m_mime);
		}
		unsafe
		public bool IsMultipartAlternative ()
		{
			return Global.Chilkat_ClsMime_IsMultipartAlternative(m_mime);
		}
		unsafe
		public bool IsMultipartRelated ()
		{
			return Global.Chilkat_ClsMime_IsMultipartRelated(m_mime);
		}
		unsafe
		public bool IsAttachment ()
		{
			return Global.Chilkat_ClsMime_IsAttachment(m_mime);
		}
		unsafe
		public bool IsText ()
		{
			return Global.Chilkat_ClsMime_IsText(m_mime);
		}
		unsafe
		public bool IsApplicationData ()
		{
			return Global.Chilkat_ClsMime_IsApplicationData(m_mime);
		}
		unsafe
		public bool IsImage ()
		{
			return Global.Chilkat_ClsMime_IsImage(m_mime);
		}
		unsafe
		public bool IsAudio ()
		{
			return Global.Chilkat_ClsMime_IsAudio(m_mime);
		}
		unsafe
		public bool IsVideo ()
		{
			return Global.Chilkat_ClsMime_IsVideo(m_mime);
		}
		/// <summary>
		/// A null Cert or a Cert with a null handle gives false before native code runs.
		/// ConvertToSigned, AddDetachedSignature and AddDetachedSignature2 use the same two guards.
		/// </summary>
		unsafe
		public bool Encrypt (Cert cert)
		{
			if (cert == null) {
				return false;
			}
			ClsCert* certImpl = (ClsCert*) cert.GetImplementation();
			if (certImpl == null) {
				return false;
			}
			return Global.Chilkat_ClsMime_Encrypt(m_mime, certImpl);
		}
		unsafe
		public bool ConvertToSigned (Cert cert)
		{
			if (cert == null) {
				return false;
			}
			ClsCert* certImpl = (ClsCert*) cert.GetImplementation();
			if (certImpl == null) {
				return false;
			}
			return Global.Chilkat_ClsMime_ConvertToSigned(m_mime, certImpl);
		}
		/// <summary>
		/// Passes false for the final native flag, so this call matches AddDetachedSignature2(cert,
		/// false).
		/// </summary>
		unsafe
		public bool AddDetachedSignature (Cert cert)
		{
			if (cert == null) {
				return false;
			}
			ClsCert* certImpl = (ClsCert*) cert.GetImplementation();
			if (certImpl == null) {
				return false;
			}
			return Global.Chilkat_ClsMime_AddDetachedSignature(m_mime, certImpl, false);
		}
		/// <summary>
		/// Each call builds a new Mime wrapper around the returned pointer, so two calls with the
		/// same index give two distinct managed objects. A null result gives null.
		/// </summary>
		unsafe
		public Mime GetPart (int index)
		{
			void *retobj = Global.Chilkat_ClsMime_GetPart(m_mime, index);
			return (retobj != null) ? new Mime(retobj) : null;
		}
		/// <summary>
		/// A null native result gives null; the same applies to GetSignerCert below.
		/// </summary>
		unsafe
		public Cert GetEncryptCert (int index)
		{
			void *retobj = Global.Chilkat_ClsMime_GetEncryptCert(m_mime, index);
			return (retobj != null) ? new Cert(retobj) : null;
		}
		unsafe
		public Cert GetSignerCert (int index)
		{
			void *retobj = Global.Chilkat_ClsMime_GetSignerCert(m_mime, index);
			return (retobj != null) ? new Cert(retobj) : null;
		}
		/// <summary>
		/// Returns the native success flag unchanged, as do the two Contains queries after it.
		/// </summary>
		unsafe
		public bool UnwrapSecurity ()
		{
			return Global.Chilkat_ClsMime_UnwrapSecurity(m_mime);
		}
		unsafe
		public bool ContainsEncryptedParts ()
		{
			return Global.Chilkat_ClsMime_ContainsEncryptedParts(m_mime);
		}
		unsafe
		public bool ContainsSignedParts ()
		{
			return Global.Chilkat_ClsMime_ContainsSignedParts(m_mime);
		}
		/// <summary>
		/// A null Cert or a null handle is ignored silently, since this method returns nothing.
		/// </summary>
		unsafe
		public void SetVerifyCert (Cert cert)
		{
			if (cert != null) {
				ClsCert* certImpl = (ClsCert*) cert.GetImplementation();
				if (certImpl != null) {
					Global.Chilkat_ClsMime_SetVerifyCert(m_mime, certImpl);
				}
			}
		}
		/// <summary>
		/// Forwards the caller's transferHeaderFields choice to the same native call that
		/// AddDetachedSignature uses.
		/// </summary>
		unsafe
		public bool AddDetachedSignature2 (Cert cert, bool transferHeaderFields)
		{
			if (cert == null) {
				return false;
			}
			ClsCert* certImpl = (ClsCert*) cert.GetImplementation();
			if (certImpl == null) {
				return false;
			}
			return Global.Chilkat_ClsMime_AddDetachedSignature(m_mime, certImpl, transferHeaderFields);
		}
		/// <summary>
		/// The finalizer only calls Dispose.
		/// </summary>
		~Mime()
        {
			Dispose();
        }
	}
}
