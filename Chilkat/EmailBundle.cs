/*
 * Wraps a native email bundle handle and forwards add, remove, lookup, count and sort requests to
 * Global functions. Each method copies the handle into a local first. If the handle is null, the
 * method returns a default (null, false or 0) or does nothing. Email arguments are unwrapped
 * through GetImplementation, and native results come back wrapped as new Email or StringArray
 * objects.
 */
using System;
namespace Chilkat {
	public class EmailBundle : IDisposable {
		private unsafe ClsEmailBundle *m_bundle;
		unsafe
		public void *GetImplementation ()
		{
			return m_bundle;
		}
		/// <summary>
		/// If the given pointer is null, a fresh native bundle is created instead. For example, new
		/// EmailBundle(null) ends up the same as new EmailBundle().
		/// </summary>
		unsafe
		public EmailBundle (void *b)
			: base()
		{
			m_bundle = (ClsEmailBundle *) b;
			if (b == null) {
				m_bundle = Global.Chilkat_ClsEmailBundle_Create();
			}
		}
		public unsafe EmailBundle ()
			: base()
		{
			m_bundle = Global.Chilkat_ClsEmailBundle_Create();
		}
		public virtual void Dispose ()
		{
		}
		/// <summary>
		/// Returns null when there is no handle or when native code returns null; otherwise it
		/// wraps the pointer in a new StringArray.
		/// </summary>
		unsafe
		public StringArray GetUidls ()
		{
			ClsEmailBundle* bundleImpl = m_bundle;
			if (bundleImpl == null) {
				return null;
			}
			void *retobj = Global.Chilkat_ClsEmailBundle_GetUidls(bundleImpl);
			if (retobj == null) {
				return null;
			}
			return new StringArray(retobj);
		}
		/// <summary>
		/// Checks the email first and then the bundle handle; either one being null gives false
		/// before any native call.
		/// </summary>
		unsafe
		public bool RemoveEmail (Email email)
		{
			if (email == null) {
				return false;
			}
			ClsEmailBundle* bundleImpl = m_bundle;
			if (bundleImpl == null) {
				return false;
			}
			ClsEmail* emailImpl = (ClsEmail*) email.GetImplementation();
			return Global.Chilkat_ClsEmailBundle_RemoveEmail(bundleImpl, emailImpl);
		}
		/// <summary>
		/// The index is forwarded without a range check. A null native result gives null; otherwise
		/// a new Email wrapper is built on each call.
		/// </summary>
		unsafe
		public Email GetEmail (int index)
		{
			ClsEmailBundle* bundleImpl = m_bundle;
			if (bundleImpl == null) {
				return null;
			}
			void *retobj = Global.Chilkat_ClsEmailBundle_GetEmail(bundleImpl, index);
			if (retobj == null) {
				return null;
			}
			return new Email(retobj);
		}
		/// <summary>
		/// Three guards run in order: bundle handle, email, then the email's handle. Any null
		/// returns false before the native add is called.
		/// </summary>
		unsafe
		public bool AddEmail (Email email)
		{
			ClsEmailBundle* bundleImpl = m_bundle;
			if (bundleImpl == null) {
				return false;
			}
			if (email == null) {
				return false;
			}
			ClsEmail* emailImpl = (ClsEmail*) email.GetImplementation();
			if (emailImpl == null) {
				return false;
			}
			return Global.Chilkat_ClsEmailBundle_AddEmail(bundleImpl, emailImpl);
		}
		/// <summary>
		/// Reports 0 when there is no native handle, so an empty bundle and a missing handle read
		/// the same.
		/// </summary>
		unsafe
		public int MessageCount {
			get {
				ClsEmailBundle* bundleImpl = m_bundle;
				if (bundleImpl == null) {
					return 0;
				}
				return Global.Chilkat_ClsEmailBundle_get_MessageCount(bundleImpl);
			}
		}
		/// <summary>
		/// This and the three sort methods below do nothing when the handle is null, and otherwise
		/// forward the ascending flag.
		/// </summary>
		unsafe
		public void SortBySubject (bool ascending)
		{
			ClsEmailBundle* bundleImpl = m_bundle;
			if (bundleImpl != null) {
				Global.Chilkat_ClsEmailBundle_SortBySubject(bundleImpl, ascending);
			}
		}
		unsafe
		public void SortBySender (bool ascending)
		{
			ClsEmailBundle* bundleImpl = m_bundle;
			if (bundleImpl != null) {
				Global.Chilkat_ClsEmailBundle_SortBySender(bundleImpl, ascending);
			}
		}
		unsafe
		public void SortByRecipient (bool ascending)
		{
			ClsEmailBundle* bundleImpl = m_bundle;
			if (bundleImpl != null) {
				Global.Chilkat_ClsEmailBundle_SortByRecipient(bundleImpl, ascending);
			}
		}
		unsafe
		public void SortByDate (bool ascending)
		{
			ClsEmailBundle* bundleImpl = m_bundle;
			if (bundleImpl != null) {
				Global.Chilkat_ClsEmailBundle_SortByDate(bundleImpl, ascending);
			}
		}
		/// <summary>
		/// The finalizer only calls Dispose.
		/// </summary>
		~EmailBundle()
        {
			Dispose();
        }
	}
}
