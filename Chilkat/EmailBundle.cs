using System;
namespace Chilkat {
	/// <summary>
	/// Wraps a native email bundle; every member checks the handle for null before calling native
	/// code.
	/// </summary>
	public class EmailBundle : IDisposable {
		private unsafe ClsEmailBundle *m_bundle;
		unsafe
		public void *GetImplementation ()
		{
			return m_bundle;
		}
		unsafe
		public EmailBundle (void *b)
			: base()
		{
			// A null argument makes the wrapper create its own bundle instead of holding null.
			m_bundle = (ClsEmailBundle *) b;
			if (b == null) {
				ClsEmailBundle* impl = (ClsEmailBundle*) Global.Chilkat_ClsEmailBundle_Create();
				m_bundle = impl;
			}
		}
		public unsafe EmailBundle ()
			: base()
		{
			ClsEmailBundle* impl = (ClsEmailBundle*) Global.Chilkat_ClsEmailBundle_Create();
			m_bundle = impl;
		}
		public virtual void Dispose ()
		{
		}
		unsafe
		public StringArray GetUidls ()
		{
			ClsEmailBundle* v1 = m_bundle;
			if (v1 == null) {
				return null;
			}
			// Returns null both when the handle is null and when the native call yields nothing.
			void *retobj = Global.Chilkat_ClsEmailBundle_GetUidls(v1);
			if (retobj == null) {
				return null;
			}
			StringArray obj = new StringArray(retobj);
			return obj;
		}
		unsafe
		public bool RemoveEmail (Email email)
		{
			if (email == null) {
				return false;
			}
			ClsEmailBundle* v1 = m_bundle;
			if (v1 == null) {
				return false;
			}
			// The email handle is not null-checked here, unlike in AddEmail.
			ClsEmail* v2 = (ClsEmail*) email.GetImplementation();
			bool retval = Global.Chilkat_ClsEmailBundle_RemoveEmail(v1, v2);
			return retval;
		}
		unsafe
		public Email GetEmail (int index)
		{
			ClsEmailBundle* v1 = m_bundle;
			if (v1 == null) {
				return null;
			}
			void *retobj = Global.Chilkat_ClsEmailBundle_GetEmail(v1, index);
			if (retobj == null) {
				return null;
			}
			// A new Email wrapper is made per call over the returned pointer.
			Email obj = new Email(retobj);
			return obj;
		}
		unsafe
		public bool AddEmail (Email email)
		{
			ClsEmailBundle* v1 = m_bundle;
			if (v1 == null) {
				return false;
			}
			if (email == null) {
				return false;
			}
			ClsEmail* v2 = (ClsEmail*) email.GetImplementation();
			if (v2 == null) {
				return false;
			}
			bool retval = Global.Chilkat_ClsEmailBundle_AddEmail(v1, v2);
			return retval;
		}
		unsafe
		public int MessageCount {
			get {
				ClsEmailBundle* v1 = m_bundle;
				if (v1 == null) {
					return 0;
				}
				// A null handle counts as an empty bundle and reports 0.
				int retval = Global.Chilkat_ClsEmailBundle_get_MessageCount(v1);
				return retval;
			}
		}
		unsafe
		public void SortBySubject (bool ascending)
		{
			ClsEmailBundle* v1 = m_bundle;
			// With a null handle the sort is skipped silently.
			if (v1 != null) {
				Global.Chilkat_ClsEmailBundle_SortBySubject(v1, ascending);
			}
		}
		unsafe
		public void SortBySender (bool ascending)
		{
			ClsEmailBundle* v1 = m_bundle;
			if (v1 != null) {
				Global.Chilkat_ClsEmailBundle_SortBySender(v1, ascending);
			}
		}
		unsafe
		public void SortByRecipient (bool ascending)
		{
			ClsEmailBundle* v1 = m_bundle;
			if (v1 != null) {
				Global.Chilkat_ClsEmailBundle_SortByRecipient(v1, ascending);
			}
		}
		unsafe
		public void SortByDate (bool ascending)
		{
			ClsEmailBundle* v1 = m_bundle;
			if (v1 != null) {
				Global.Chilkat_ClsEmailBundle_SortByDate(v1, ascending);
			}
		}
		~EmailBundle()
        {
			Dispose();
        }
	}
}
