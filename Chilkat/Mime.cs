using System;
namespace Chilkat {
	/// <summary>
	/// Wraps a native MIME handle; part and certificate getters wrap returned pointers in new
	/// managed objects.
	/// </summary>
	public class Mime : IDisposable {
		private unsafe ClsMime *m_mime;
		unsafe
		public Mime (void *impl)
			: base()
		{
			m_mime = (ClsMime *) impl;
		}
		public unsafe Mime ()
			: base()
		{
			ClsMime* impl = (ClsMime*) Global.Chilkat_ClsMime_Create();
			m_mime = impl;
		}
		public virtual void Dispose ()
		{
		}
		unsafe
		public void *GetImplementation ()
		{
			return m_mime;
		}
		unsafe
		public int NumHeaderFields {
			get {
				int retval = Global.Chilkat_ClsMime_get_NumHeaderFields(m_mime);
				return retval;
			}
		}
		unsafe
		public int NumSignerCerts {
			get {
				int retval = Global.Chilkat_ClsMime_get_NumSignerCerts(m_mime);
				return retval;
			}
		}
		unsafe
		public int NumEncryptCerts {
			get {
				int retval = Global.Chilkat_ClsMime_get_NumEncryptCerts(m_mime);
				return retval;
			}
		}
		unsafe
		public bool UnwrapExtras {
			get {
				bool retval = Global.Chilkat_ClsMime_get_UnwrapExtras(m_mime);
				return retval;
			}
			set {
				Global.Chilkat_ClsMime_put_UnwrapExtras(m_mime, value);
			}
		}
		unsafe
		public int NumParts {
			get {
				int retval = Global.Chilkat_ClsMime_get_NumParts(m_mime);
				return retval;
			}
		}
		unsafe
		public bool UseMmDescription {
			get {
				bool retval = Global.Chilkat_ClsMime_get_UseMmDescription(m_mime);
				return retval;
			}
			set {
				Global.Chilkat_ClsMime_put_UseMmDescription(m_mime, value);
			}
		}
		unsafe
		public bool SetCSP (Csp csp)
		{
			if (csp == null) {
				return false;
			}
			// Unlike Crypt2.SetCSP, a null handle from the Csp is passed on to native code instead
			// of returning false.
			ClsCSP* v1 = (ClsCSP*) csp.GetImplementation();
			bool retval = Global.Chilkat_ClsMime_SetCSP(m_mime, v1);
			return retval;
		}
		unsafe
		public bool AppendPart (Mime mime)
		{
			// Reads the other object's field directly with no null check, so a null argument
			// throws NullReferenceException.
			ClsMime* v1 = mime.m_mime;
			bool retval = Global.Chilkat_ClsMime_AppendPart(m_mime, v1);
			return retval;
		}
		unsafe
		public bool NewMultipartMixed ()
		{
			bool retval = Global.Chilkat_ClsMime_NewMultipartMixed(m_mime);
			return retval;
		}
		unsafe
		public bool NewMultipartRelated ()
		{
			bool retval = Global.Chilkat_ClsMime_NewMultipartRelated(m_mime);
			return retval;
		}
		unsafe
		public bool NewMultipartAlternative ()
		{
			bool retval = Global.Chilkat_ClsMime_NewMultipartAlternative(m_mime);
			return retval;
		}
		unsafe
		public bool NewMessageRfc822 (Mime mimeObject)
		{
			if (mimeObject == null) {
				return false;
			}
			// Null is rejected above, but the handle itself may still be null when passed on.
			ClsMime* impl = mimeObject.m_mime;
			bool retval = Global.Chilkat_ClsMime_NewMessageRfc822(m_mime, impl);
			return retval;
		}
		unsafe
		public bool RemovePart (int index)
		{
			bool retval = Global.Chilkat_ClsMime_RemovePart(m_mime, index);
			return retval;
		}
		unsafe
		public bool IsMultipart ()
		{
			bool retval = Global.Chilkat_ClsMime_IsMultipart(m_mime);
			return retval;
		}
		unsafe
		public bool IsPlainText ()
		{
			bool retval = Global.Chilkat_ClsMime_IsPlainText(m_mime);
			return retval;
		}
		unsafe
		public bool IsHtml ()
		{
			bool retval = Global.Chilkat_ClsMime_IsHtml(m_mime);
			return retval;
		}
		unsafe
		public bool IsXml ()
		{
			bool retval = Global.Chilkat_ClsMime_IsXml(m_mime);
			return retval;
		}
		unsafe
		public bool IsSigned ()
		{
			bool retval = Global.Chilkat_ClsMime_IsSigned(m_mime);
			return retval;
		}
		unsafe
		public bool IsEncrypted ()
		{
			bool retval = Global.Chilkat_ClsMime_IsEncrypted(m_mime);
			return retval;
		}
		unsafe
		public bool IsMultipartMixed ()
		{
			bool retval = Global.Chilkat_ClsMime_IsMultipartMixed(m_mime);
			return retval;
		}
		unsafe
		public bool IsMultipartAlternative ()
		{
			bool retval = Global.Chilkat_ClsMime_IsMultipartAlternative(m_mime);
			return retval;
		}
		unsafe
		public bool IsMultipartRelated ()
		{
			bool retval = Global.Chilkat_ClsMime_IsMultipartRelated(m_mime);
			return retval;
		}
		unsafe
		public bool IsAttachment ()
		{
			bool retval = Global.Chilkat_ClsMime_IsAttachment(m_mime);
			return retval;
		}
		unsafe
		public bool IsText ()
		{
			bool retval = Global.Chilkat_ClsMime_IsText(m_mime);
			return retval;
		}
		unsafe
		public bool IsApplicationData ()
		{
			bool retval = Global.Chilkat_ClsMime_IsApplicationData(m_mime);
			return retval;
		}
		unsafe
		public bool IsImage ()
		{
			bool retval = Global.Chilkat_ClsMime_IsImage(m_mime);
			return retval;
		}
		unsafe
		public bool IsAudio ()
		{
			bool retval = Global.Chilkat_ClsMime_IsAudio(m_mime);
			return retval;
		}
		unsafe
		public bool IsVideo ()
		{
			bool retval = Global.Chilkat_ClsMime_IsVideo(m_mime);
			return retval;
		}
		unsafe
		public bool Encrypt (Cert cert)
		{
			if (cert == null) {
				return false;
			}
			// Both the cert and its handle must be non-null; either being null returns false
			// before native code runs.
			ClsCert* v1 = (ClsCert*) cert.GetImplementation();
			if (v1 == null) {
				return false;
			}
			bool retval = Global.Chilkat_ClsMime_Encrypt(m_mime, v1);
			return retval;
		}
		unsafe
		public bool ConvertToSigned (Cert cert)
		{
			if (cert == null) {
				return false;
			}
			ClsCert* v1 = (ClsCert*) cert.GetImplementation();
			if (v1 == null) {
				return false;
			}
			bool retval = Global.Chilkat_ClsMime_ConvertToSigned(m_mime, v1);
			return retval;
		}
		unsafe
		public bool AddDetachedSignature (Cert cert)
		{
			if (cert == null) {
				return false;
			}
			ClsCert* v1 = (ClsCert*) cert.GetImplementation();
			if (v1 == null) {
				return false;
			}
			// Always passes false for the header-transfer flag; AddDetachedSignature2 exposes that
			// flag.
			bool retval = Global.Chilkat_ClsMime_AddDetachedSignature(m_mime, v1, false);
			return retval;
		}
		unsafe
		public Mime GetPart (int index)
		{
			// Each call wraps the returned pointer in a new Mime, so two calls for the same index
			// give distinct wrappers.
			void *retobj = Global.Chilkat_ClsMime_GetPart(m_mime, index);
			Mime obj = (retobj != null) ? new Mime(retobj) : null;
			return obj;
		}
		unsafe
		public Cert GetEncryptCert (int index)
		{
			// The index range is checked only by native code; a null pointer becomes a null Cert.
			void *retobj = Global.Chilkat_ClsMime_GetEncryptCert(m_mime, index);
			Cert obj = (retobj != null) ? new Cert(retobj) : null;
			return obj;
		}
		unsafe
		public Cert GetSignerCert (int index)
		{
			void *retobj = Global.Chilkat_ClsMime_GetSignerCert(m_mime, index);
			Cert obj = (retobj != null) ? new Cert(retobj) : null;
			return obj;
		}
		unsafe
		public bool UnwrapSecurity ()
		{
			bool retval = Global.Chilkat_ClsMime_UnwrapSecurity(m_mime);
			return retval;
		}
		unsafe
		public bool ContainsEncryptedParts ()
		{
			bool retval = Global.Chilkat_ClsMime_ContainsEncryptedParts(m_mime);
			return retval;
		}
		unsafe
		public bool ContainsSignedParts ()
		{
			bool retval = Global.Chilkat_ClsMime_ContainsSignedParts(m_mime);
			return retval;
		}
		unsafe
		public void SetVerifyCert (Cert cert)
		{
			// A null cert or handle is ignored without any signal to the caller.
			if (cert != null) {
				ClsCert* v1 = (ClsCert*) cert.GetImplementation();
				if (v1 != null) {
					Global.Chilkat_ClsMime_SetVerifyCert(m_mime, v1);
				}
			}
		}
		unsafe
		public bool AddDetachedSignature2 (Cert cert, bool transferHeaderFields)
		{
			if (cert == null) {
				return false;
			}
			ClsCert* v1 = (ClsCert*) cert.GetImplementation();
			if (v1 == null) {
				return false;
			}
			// Same native call as AddDetachedSignature, with the caller choosing the
			// header-transfer flag.
			bool retval = Global.Chilkat_ClsMime_AddDetachedSignature(m_mime, v1, transferHeaderFields);
			return retval;
		}
		~Mime()
        {
			Dispose();
        }
	}
}
