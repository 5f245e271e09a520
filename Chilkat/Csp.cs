using System;
namespace Chilkat {
	/// <summary>
	/// Wraps one native CSP handle created by the parameterless constructor; every member passes
	/// that handle to a Global call unchanged.
	/// </summary>
	public class Csp : IDisposable {
		private unsafe ClsCSP* m_csp;
		public unsafe Csp ()
			: base()
		{
			// The handle is stored without a null check, so a failed native create surfaces only
			// when a later call uses it.
			ClsCSP* impl = (ClsCSP*) Global.Chilkat_ClsCSP_Create();
			m_csp = impl;
		}
		/// <summary>
		/// Dispose releases nothing here, and the finalizer only calls it, so the native handle is
		/// never freed by this class.
		/// </summary>
		public virtual void Dispose ()
		{
		}
		/// <summary>
		/// Other wrappers read this raw handle to pass it to native calls, such as Crypt2.SetCSP
		/// and Mime.SetCSP.
		/// </summary>
		unsafe
		public void *GetImplementation ()
		{
			return m_csp;
		}
		unsafe
		public bool Initialize ()
		{
			bool retval = Global.Chilkat_ClsCSP_Initialize(m_csp);
			return retval;
		}
		unsafe
		public int ProviderType {
			get {
				int retval = Global.Chilkat_ClsCSP_get_ProviderType(m_csp);
				return retval;
			}
		}
		unsafe
		public int HashAlgorithmID {
			get {
				int retval = Global.Chilkat_ClsCSP_get_HashAlgorithmID(m_csp);
				return retval;
			}
		}
		unsafe
		public int EncryptAlgorithmID {
			get {
				int retval = Global.Chilkat_ClsCSP_get_EncryptAlgorithmID(m_csp);
				return retval;
			}
		}
		unsafe
		public int HashNumBits {
			get {
				int retval = Global.Chilkat_ClsCSP_get_HashNumBits(m_csp);
				return retval;
			}
		}
		unsafe
		public int EncryptNumBits {
			get {
				int retval = Global.Chilkat_ClsCSP_get_EncryptNumBits(m_csp);
				return retval;
			}
		}
		unsafe
		public int NumKeyContainers {
			get {
				int retval = Global.Chilkat_ClsCSP_get_NumKeyContainers(m_csp);
				return retval;
			}
		}
		unsafe
		public int NumKeyExchangeAlgorithms {
			get {
				int retval = Global.Chilkat_ClsCSP_get_NumKeyExchangeAlgorithms(m_csp);
				return retval;
			}
		}
		unsafe
		public int NumSignatureAlgorithms {
			get {
				int retval = Global.Chilkat_ClsCSP_get_NumSignatureAlgorithms(m_csp);
				return retval;
			}
		}
		unsafe
		public int NumEncryptAlgorithms {
			get {
				int retval = Global.Chilkat_ClsCSP_get_NumEncryptAlgorithms(m_csp);
				return retval;
			}
		}
		unsafe
		public int NumHashAlgorithms {
			get {
				int retval = Global.Chilkat_ClsCSP_get_NumHashAlgorithms(m_csp);
				return retval;
			}
		}
		unsafe
		public bool SetProviderMicrosoftBase ()
		{
			bool retval = Global.Chilkat_ClsCSP_SetProviderMicrosoftBase(m_csp);
			return retval;
		}
		unsafe
		public bool SetProviderMicrosoftStrong ()
		{
			bool retval = Global.Chilkat_ClsCSP_SetProviderMicrosoftStrong(m_csp);
			return retval;
		}
		unsafe
		public bool SetProviderMicrosoftEnhanced ()
		{
			bool retval = Global.Chilkat_ClsCSP_SetProviderMicrosoftEnhanced(m_csp);
			return retval;
		}
		unsafe
		public bool SetProviderMicrosoftRsaAes ()
		{
			bool retval = Global.Chilkat_ClsCSP_SetProviderMicrosoftRsaAes(m_csp);
			return retval;
		}
		unsafe
		public StringArray GetKeyContainerNames ()
		{
			// A null native result becomes a null StringArray, so callers must check before use.
			void *retobj = Global.Chilkat_ClsCSP_GetKeyContainerNames(m_csp);
			StringArray obj = (retobj != null) ? new StringArray(retobj) : null;
			return obj;
		}
		/// <summary>
		/// The index is passed to native code unchecked; its valid range is decided there.
		/// </summary>
		unsafe
		public int GetSignatureNumBits (int index)
		{
			int retval = Global.Chilkat_ClsCSP_GetSignatureNumBits(m_csp, index);
			return retval;
		}
		unsafe
		public int GetKeyExchangeNumBits (int index)
		{
			int retval = Global.Chilkat_ClsCSP_GetKeyExchangeNumBits(m_csp, index);
			return retval;
		}
		unsafe
		public int GetHashNumBits (int index)
		{
			int retval = Global.Chilkat_ClsCSP_GetHashNumBits(m_csp, index);
			return retval;
		}
		unsafe
		public int GetEncryptionNumBits (int index)
		{
			int retval = Global.Chilkat_ClsCSP_GetEncryptionNumBits(m_csp, index);
			return retval;
		}
		/// <summary>
		/// Runs on the finalizer thread and only forwards to Dispose.
		/// </summary>
		~Csp()
        {
			Dispose();
        }
	}
}
