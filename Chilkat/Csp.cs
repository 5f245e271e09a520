/*
 * Wraps a native CSP handle created in the constructor. It exposes provider selection,
 * initialization, and read-only counts and bit sizes, each forwarded to a Global function with
 * that handle first. Crypt2.SetCSP and Mime.SetCSP take this handle through GetImplementation, so
 * they see whatever provider state this object holds at the time of the call.
 */
using System;
namespace Chilkat {
	public class Csp : IDisposable {
		private unsafe ClsCSP* m_csp;
		public unsafe Csp ()
			: base()
		{
			m_csp = Global.Chilkat_ClsCSP_Create();
		}
		public virtual void Dispose ()
		{
		}
		/// <summary>
		/// Returns the stored field as is; callers cast it to ClsCSP* and hand it to their own
		/// native calls.
		/// </summary>
		unsafe
		public void *GetImplementation ()
		{
			return m_csp;
		}
		/// <summary>
		/// Returns the native success flag unchanged, with no retry or state kept here.
		/// </summary>
		unsafe
		public bool Initialize ()
		{
			return Global.Chilkat_ClsCSP_Initialize(m_csp);
		}
		/// <summary>
		/// This and the other counts and IDs below are read-only from managed code; each read goes
		/// to native code and nothing is cached.
		/// </summary>
		unsafe
		public int ProviderType {
			get {
				return Global.Chilkat_ClsCSP_get_ProviderType(m_csp);
			}
		}
		unsafe
		public int HashAlgorithmID {
			get {
				return Global.Chilkat_ClsCSP_get_HashAlgorithmID(m_csp);
			}
		}
		unsafe
		public int EncryptAlgorithmID {
			get {
				return Global.Chilkat_ClsCSP_get_EncryptAlgorithmID(m_csp);
			}
		}
		unsafe
		public int HashNumBits {
			get {
				return Global.Chilkat_ClsCSP_get_HashNumBits(m_csp);
			}
		}
		unsafe
		public int EncryptNumBits {
			get {
				return Global.Chilkat_ClsCSP_get_EncryptNumBits(m_csp);
			}
		}
		unsafe
		public int NumKeyContainers {
			get {
				return Global.Chilkat_ClsCSP_get_NumKeyContainers(m_csp);
			}
		}
		unsafe
		public int NumKeyExchangeAlgorithms {
			get {
				return Global.Chilkat_ClsCSP_get_NumKeyExchangeAlgorithms(m_csp);
			}
		}
		unsafe
		public int NumSignatureAlgorithms {
			get {
				return Global.Chilkat_ClsCSP_get_NumSignatureAlgorithms(m_csp);
			}
		}
		unsafe
		public int NumEncryptAlgorithms {
			get {
				return Global.Chilkat_ClsCSP_get_NumEncryptAlgorithms(m_csp);
			}
		}
		unsafe
		public int NumHashAlgorithms {
			get {
				return Global.Chilkat_ClsCSP_get_NumHashAlgorithms(m_csp);
			}
		}
		/// <summary>
		/// Each of the four SetProvider methods forwards to native code and returns its bool
		/// unchanged.
		/// </summary>
		unsafe
		public bool SetProviderMicrosoftBase ()
		{
			return Global.Chilkat_ClsCSP_SetProviderMicrosoftBase(m_csp);
		}
		unsafe
		public bool SetProviderMicrosoftStrong ()
		{
			return Global.Chilkat_ClsCSP_SetProviderMicrosoftStrong(m_csp);
		}
		unsafe
		public bool SetProviderMicrosoftEnhanced ()
		{
			return Global.Chilkat_ClsCSP_SetProviderMicrosoftEnhanced(m_csp);
		}
		unsafe
		public bool SetProviderMicrosoftRsaAes ()
		{
			return Global.Chilkat_ClsCSP_SetProviderMicrosoftRsaAes(m_csp);
		}
		/// <summary>
		/// A null native result becomes null; otherwise the pointer is wrapped in a new StringArray
		/// on each call.
		/// </summary>
		unsafe
		public StringArray GetKeyContainerNames ()
		{
			void *retobj = Global.Chilkat_ClsCSP_GetKeyContainerNames(m_csp);
			return (retobj != null) ? new StringArray(retobj) : null;
		}
		/// <summary>
		/// The index is passed straight through with no range check in managed code; the three
		/// methods after this one behave the same way.
		/// </summary>
		unsafe
		public int GetSignatureNumBits (int index)
		{
			return Global.Chilkat_ClsCSP_GetSignatureNumBits(m_csp, index);
		}
		unsafe
		public int GetKeyExchangeNumBits (int index)
		{
			return Global.Chilkat_ClsCSP_GetKeyExchangeNumBits(m_csp, index);
		}
		unsafe
		public int GetHashNumBits (int index)
		{
			return Global.Chilkat_ClsCSP_GetHashNumBits(m_csp, index);
		}
		unsafe
		public int GetEncryptionNumBits (int index)
		{
			return Global.Chilkat_ClsCSP_GetEncryptionNumBits(m_csp, index);
		}
		/// <summary>
		/// The finalizer only calls Dispose.
		/// </summary>
		~Csp()
        {
			Dispose();
        }
	}
}
