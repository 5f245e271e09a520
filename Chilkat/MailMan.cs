namespace Chilkat {
	using System;
	using System.Runtime.InteropServices;
	using System.Runtime.InteropServices.ComTypes;

	// MailMan wraps the ClsMailMan class.
	public class MailMan : IDisposable {

		//    Internal member variables
		private unsafe ClsMailMan *m_man;

		/// <summary>
		/// The mutex is static, so every MailMan instance shares the one created by the first
		/// constructor.
		/// </summary>
		private static System.Threading.Mutex m_mutex = null;
		
		/// <summary>
		/// Throws NullReferenceException if called before any MailMan has been constructed, because
		/// m_mutex starts null.
		/// </summary>
		private void WaitOnMutex() {
			m_mutex.WaitOne();
		}

		private void ReleaseMutex() {
			m_mutex.ReleaseMutex();
		}


		// 
		//     MailMan constructor
		public unsafe MailMan() {
			// The native object is created before the shared mutex exists. Nothing in this class
			// ever frees it, because Dispose is empty.
			m_man = Module1.MailMan_Create();

			// This null check is not synchronized, so two threads constructing the first MailMan
			// at once can each create a mutex, and the later assignment replaces the earlier one.
			if (m_mutex == null) {
				m_mutex = new System.Threading.Mutex();
			}
		}

		// Dispose method
		public virtual void Dispose() {
		}


		// 
		//     Num seconds to wait for returned data before giving up.
		//  
		public unsafe int ReadTimeout {
			get { return Module1.MailMan_GetReadTimeout(m_man); }
			set { Module1.MailMan_PutReadTimeout(m_man,value); }
		}

		// 
		//     The status of the last SMTP command.
		//  
		public unsafe int LastSmtpStatus {
			get { return Module1.MailMan_GetLastSmtpStatus(m_man); }
		}

		// 
		//     Num seconds to wait for a connection to the server.
		//  
		public unsafe int ConnectTimeout {
			get { return Module1.MailMan_GetConnectTimeout(m_man); }
			set { Module1.MailMan_PutConnectTimeout(m_man,value); }
		}

		// 
		//     If true, the server's certificate is saved automatically when a secure
		//     connection is closed. Generally, this should be left as false.
		//  
		public unsafe bool AutoSaveCerts {
			[return:MarshalAs(UnmanagedType.U1)]
			get { return Module1.MailMan_GetAutoSaveCerts(m_man); }
			[param:MarshalAs(UnmanagedType.U1)]
			set { Module1.MailMan_PutAutoSaveCerts(m_man,value); }
		}

		// 
		//     Should the POP3 SPA protocol be used for POP3 connections?
		//  
		public unsafe bool Pop3SPA {
			[return:MarshalAs(UnmanagedType.U1)]
			get { return Module1.MailMan_GetPop3SPA(m_man); }
			[param:MarshalAs(UnmanagedType.U1)]
			set { Module1.MailMan_PutPop3SPA(m_man,value); }
		}

		// 
		//     Should the MailMan component attempt to negotiate STARTTLS on plain (non-ssl) POP3 connections?
		//  
		public unsafe bool StartTLS {
			[return:MarshalAs(UnmanagedType.U1)]
			get { return Module1.MailMan_GetStartTLS(m_man); }
			[param:MarshalAs(UnmanagedType.U1)]
			set { Module1.MailMan_PutStartTLS(m_man,value); }
		}

		// 
		//     Boolean property that determines whether all recipients of an email must accept the message before it is actually sent. If this property is set to False SendEmail() will return True so long as any recipients are accepted. If True, it will return True only
		//     if there are no rejected recipients.
		//  
		public unsafe bool AllOrNone {
			[return:MarshalAs(UnmanagedType.U1)]
			get { return Module1.MailMan_GetAllOrNone(m_man); }
			[param:MarshalAs(UnmanagedType.U1)]
			set { Module1.MailMan_PutAllOrNone(m_man,value); }
		}

		// 
		//     If true, a S/MIME message digital signature or encryption will embed the entire
		//     X509 certificate chain, even the certificate of the root CA. If false, the entire chain except the root CA certificate is embedded.
		//  
		public unsafe bool EmbedCertChain {
			[return:MarshalAs(UnmanagedType.U1)]
			get { return Module1.MailMan_GetEmbedCertChain(m_man); }
			[param:MarshalAs(UnmanagedType.U1)]
			set { Module1.MailMan_PutEmbedCertChain(m_man,value); }
		}

		// 
		//     If True then the POP3 connections from the MailMan component are done
		//     using SSL on port 995.  Setting this value to True is
		//     equivalent to setting MailPort to 995.
		//  
		public unsafe bool PopSsl {
			[return:MarshalAs(UnmanagedType.U1)]
			get { return Module1.MailMan_GetPopSsl(m_man); }
			[param:MarshalAs(UnmanagedType.U1)]
			set { Module1.MailMan_PutPopSsl(m_man,value); }
		}

		// 
		//     If True then the SMTP connections from the MailMan component are done
		//     using SSL. If not set to True, then SMTP connections will
		//     still attempt to use SSL if the destination port is 465.
		//  
		public unsafe bool SmtpSsl {
			[return:MarshalAs(UnmanagedType.U1)]
			get { return Module1.MailMan_GetSmtpSsl(m_man); }
			[param:MarshalAs(UnmanagedType.U1)]
			set { Module1.MailMan_PutSmtpSsl(m_man,value); }
		}

		// 
		//     When True, the AutoGenMessageId property will cause the unique message ID of
		//     emails to be automatically generated each time an email is sent. If False,
		//     a Message-Id header field will be added only if one doesn't already exist.
		//  
		public unsafe bool AutoGenMessageId {
			[return:MarshalAs(UnmanagedType.U1)]
			get { return Module1.MailMan_GetAutoGenMessageId(m_man); }
			[param:MarshalAs(UnmanagedType.U1)]
			set { Module1.MailMan_PutAutoGenMessageId(m_man,value); }
		}

		// 
		//     If set to True then emails that are S/MIME or opaque signed or encrypted will
		//     be automatically unwrapped
		//     when they are fetched from the POP3 server.
		//  
		public unsafe bool AutoUnwrapSecurity {
			[return:MarshalAs(UnmanagedType.U1)]
			get { return Module1.MailMan_GetAutoUnwrapSecurity(m_man); }
			[param:MarshalAs(UnmanagedType.U1)]
			set { Module1.MailMan_PutAutoUnwrapSecurity(m_man,value); }
		}

		// 
		//     Should each individual email be sent in its own SMTP transation? By default,
		//     this property is 
		//     False. If True, then each email
		//     sent by the SendBundle method (or transferred by the TransferMail or CopyMail method) will be in its own SMTP connection.
		//  
		public unsafe bool SendIndividual {
			[return:MarshalAs(UnmanagedType.U1)]
			get { return Module1.MailMan_GetSendIndividual(m_man); }
			[param:MarshalAs(UnmanagedType.U1)]
			set { Module1.MailMan_PutSendIndividual(m_man,value); }
		}

		// 
		//     Limits the maximum size an email can be when the email is transferred by the MailMan component (CopyMail, TransferMail).  If an email is too large,
		//     the email is dropped and is not transferred.  By default, this property has the value 0 which means no size limit.
		//  
		public unsafe int SizeLimit {
			get { return Module1.MailMan_GetSizeLimit(m_man); }
			set { Module1.MailMan_PutSizeLimit(m_man,value); }
		}

		// 
		//     Represents the maximum number of emails that will be transferred in a given session.
		//     The default value is 0 which means no limit.
		//  
		public unsafe int MaxCount {
			get { return Module1.MailMan_GetMaxCount(m_man); }
			set { Module1.MailMan_PutMaxCount(m_man,value); }
		}

		// 
		//     If set to 0, the default, connections to POP3 and SMTP servers will be done via the
		//     default ports (110 for POP3, and 25 for SMTP).  If set to a non-zero integer value, the connections to the POP3 and SMTP servers will be done using the specified port
		//     for both POP3 and SMTP.
		//  
		public unsafe int MailPort {
			get { return Module1.MailMan_GetMailPort(m_man); }
			set { Module1.MailMan_PutMailPort(m_man,value); }
		}

		// 
		//     This boolean variable controls whether the date header field should be
		//     auto-updated when loaded.
		//  
		public unsafe bool ResetDateOnLoad {
			[return:MarshalAs(UnmanagedType.U1)]
			get { return Module1.MailMan_GetResetDateOnLoad(m_man); }
			[param:MarshalAs(UnmanagedType.U1)]
			set { Module1.MailMan_PutResetDateOnLoad(m_man,value); }
		}

		// 
		//     Selects which of the two forms of signed MIME is created and consumed
		//     by this component.
		//  
		public unsafe bool OpaqueSigning {
			[return:MarshalAs(UnmanagedType.U1)]
			get { return Module1.MailMan_GetOpaqueSigning(m_man); }
			[param:MarshalAs(UnmanagedType.U1)]
			set { Module1.MailMan_PutOpaqueSigning(m_man,value); }
		}

		// 
		//     If set to 0, the default, the component connects to an SMTP server (for email sending)
		//     using the default port of 25. This can be changed if necessary to another number if the mail host expects connections at a different
		//     port number.
		//  
		public unsafe int SmtpPort {
			get { return Module1.MailMan_GetSmtpPort(m_man); }
			set { Module1.MailMan_PutSmtpPort(m_man,value); }
		}

		// 
		//     The SMTP server used for sending mail.
		//  
		public unsafe string SmtpHost {
			set {
				XString x = default;
				CkMarshal.StringToX(value, &x);
				Module1.MailMan_PutSmtpHost(m_man,&x);
				Module1.bqw(&x);
			}
		}

		// 
		//     The login for the SMTP server. If empty, no login is done.
		//  
		public unsafe string SmtpUsername {
			set {
				XString x = default;
				CkMarshal.StringToX(value, &x);
				Module1.MailMan_PutSmtpUsername(m_man,&x);
				Module1.bqw(&x);
			}
		}

		// 
		//     The password for the SMTP login.
		//  
		public unsafe string SmtpPassword {
			set {
				XString x = default;
				CkMarshal.StringToX(value, &x);
				Module1.MailMan_PutSmtpPassword(m_man,&x);
				Module1.bqw(&x);
			}
		}

		// 
		//     The reason the last method failed.
		//  
		public unsafe string LastErrorText {
			get {
				XString x = default;
				Module1.MailMan_GetLastErrorText(m_man,&x);
				string s = CkMarshal.XToString(&x);
				Module1.bqw(&x);
				return s;
			}
		}

		// 
		//     Unlocks the component. Returns True if the unlock code was accepted.
		//  
		[return:MarshalAs(UnmanagedType.U1)]
		public unsafe bool UnlockComponent(string unlockCode) {
			XString x = default;
			CkMarshal.StringToX(unlockCode, &x);
			bool retval = Module1.MailMan_UnlockComponent(m_man,&x);
			Module1.bqw(&x);
			return retval;
		}

		// 
		//     Empties the list of bad email addresses that may be retrieved by calling GetBadEmailAddresses.
		//  
		public unsafe void ClearBadEmailAddresses() {
			Module1.MailMan_ClearBadEmailAddresses(m_man);
		}

		// 
		//     Retrieves the list of bad email addresses resulting from an email send
		//     in which the email had more than one recipient, and some of the recipients were invalid.
		//  
		public unsafe StringArray GetBadEmailAddresses() {
			ClsStringArray *tmp = Module1.MailMan_GetBadEmailAddresses(m_man);
			
			// A null native result is surfaced as a null StringArray and not as an empty one.
			if (tmp == null) { return null; }
			// The new wrapper takes the native pointer directly, so it refers to the same native
			// object and does not copy it.
			return new StringArray((void *)tmp);
		}

		// 
		//     Retrieves an array of strings containing the uidls of the messages available
		//     for retrieval from the POP3 server.
		//  
		public unsafe StringArray GetUidls() {
			ClsStringArray *tmp = Module1.MailMan_GetUidls(m_man);
			
			if (tmp == null) { return null; }
			return new StringArray((void *)tmp);
		}

		// 
		//     Returns True if the SMTP server is known to support delivery status
		//     notifications (DSN), otherwise returns False.
		//  
		[return:MarshalAs(UnmanagedType.U1)]
		public unsafe bool IsSmtpDsnCapable() {
			return Module1.MailMan_IsSmtpDsnCapable(m_man);
		}

		// 
		//     Determines if the SMTP login and password are valid. Returns True
		//     if the login and password were accepted, otherwise returns False.
		//  
		[return:MarshalAs(UnmanagedType.U1)]
		public unsafe bool VerifySmtpLogin() {
			ClsMailMan *objPtr = m_man;

			return Module1.MailMan_VerifySmtpLogin(objPtr);
		}

		// 
		//     Determines if a connection to the SMTP server can be established.
		//     Checks only the connection, not the login. The VerifySmtpLogin
		//     method checks the connection and the login/password.
		//  
		[return:MarshalAs(UnmanagedType.U1)]
		public unsafe bool VerifySmtpConnection() {
			ClsMailMan *objPtr = m_man;

			return Module1.MailMan_VerifySmtpConnection(objPtr);
		}

		// 
		//     Determines if the POP3 login and password are valid. Returns True
		//     if the login and password were accepted, otherwise returns False.
		//  
		[return:MarshalAs(UnmanagedType.U1)]
		public unsafe bool VerifyPopLogin() {
			ClsMailMan *objPtr = m_man;

			return Module1.MailMan_VerifyPopLogin(objPtr);
		}

		// 
		//     Determines if a connection to the POP3 server can be established.
		//     Checks only the connection, not the login. The VerifyPopLogin
		//     method checks the connection and the login/password.
		//  
		[return:MarshalAs(UnmanagedType.U1)]
		public unsafe bool VerifyPopConnection() {
			ClsMailMan *objPtr = m_man;

			return Module1.MailMan_VerifyPopConnection(objPtr);
		}

		// 
		//     Fetches the emails specified in a string array of uidls. This method fetches complete MIME,
		//     including attachments.
		//  
		public unsafe EmailBundle FetchMultiple(StringArray uidlArray) {
			// A null uidl array yields null, the same value as a failed fetch, so callers cannot
			// tell the two apart.
			if (uidlArray == null) { return null; }
			ClsEmailBundle *tmp;
			ClsStringArray *stringarrayimpl = uidlArray.GetImplementation();
			
			// The trailing 0 is passed to every fetch and send call in this class. Its meaning is
			// not shown here.
			tmp = Module1.MailMan_FetchMultiple(m_man,stringarrayimpl,0);
			if (tmp == null) { return null; }
			return new EmailBundle((void *)tmp);
		}

		// 
		//     Fetches the emails specified in a string array of uidls. This method fetches
		//     only the MIME headers and the number of body lines specified by the numBodyLines
		//     argument.
		//  
		public unsafe EmailBundle FetchMultipleHeaders(StringArray uidlArray, int numBodyLines) {
			if (uidlArray == null) { return null; }
			ClsEmailBundle *tmp;
			ClsStringArray *stringarrayimpl = uidlArray.GetImplementation();
			
			tmp = Module1.MailMan_FetchMultipleHeaders(m_man,stringarrayimpl,numBodyLines,0);
			if (tmp == null) { return null; }
			return new EmailBundle((void *)tmp);
		}

		// 
		//     Deletes a a group of emails from a POP3 mailbox.
		//     Each string is a unique message ID (uidl) that specifies each email
		//     to be deleted.
		//  
		[return:MarshalAs(UnmanagedType.U1)]
		public unsafe bool DeleteMultiple(StringArray uidlArray) {
			// A null argument returns false without contacting the server, exactly like a failed
			// delete.
			if (uidlArray == null) { return false; }
			return Module1.MailMan_DeleteMultiple(m_man,uidlArray.GetImplementation());
		}

		// 
		//     Deletes a all the emails in an EmailBundle from a POP3 mailbox.
		//  
		[return:MarshalAs(UnmanagedType.U1)]
		public unsafe bool DeleteBundle(EmailBundle bundle) {
			if (bundle == null) { return false; }
			return Module1.MailMan_DeleteBundle(m_man,(ClsEmailBundle *)bundle.GetImplementation());
		}

		// 
		//     This method fetches the full email for an email of which only the
		//     headers were obtained, for example with GetHeaders.
		//  
		public unsafe Email GetFullEmail(Email email) {
			if (email == null) { return null; }
			ClsEmail *tmp;
			
			// Returns a new Email wrapper and leaves the passed-in header-only email as it was.
			tmp = Module1.MailMan_GetFullEmail(m_man,(ClsEmail *)email.GetImplementation(),0);
			if (tmp == null) { return null; }
			return new Email((void *)tmp);
		}

		// 
		//     Gets the email headers. An ID or a range of email IDs
		//     may be specified. Specifying -1 for fromIndex and toIndex means
		//     that the call will retrieve all the headers available.
		//  
		public unsafe EmailBundle GetHeaders(int numBodyLines, int fromIndex, int toIndex) {
			ClsEmailBundle *tmp;
			
			// Passing -1 for both fromIndex and toIndex requests every available header.
			tmp = Module1.MailMan_GetHeaders(m_man,numBodyLines,fromIndex,toIndex,0);
			if (tmp == null) { return null; }
			return new EmailBundle((void *)tmp);
		}

		// 
		//     Deletes an email    from a POP3 inbox.
		//  
		[return:MarshalAs(UnmanagedType.U1)]
		public unsafe bool DeleteEmail(Email email) {
			if (email == null) { return false; }
			return Module1.MailMan_DeleteEmail(m_man,(ClsEmail *)email.GetImplementation());
		}

		// 
		//     Gets the headers and a specified number of lines of the body of all emails from
		//     a POP3 inbox.
		//  
		public unsafe EmailBundle GetAllHeaders(int numBodyLines) {
			ClsEmailBundle *tmp;
			
			tmp = Module1.MailMan_GetAllHeaders(m_man,numBodyLines,0);
			if (tmp == null) { return null; }
			return new EmailBundle((void *)tmp);
		}

		// 
		//     This method checks the POP3 mailbox to see if new
		//     emails have arrived.  It returns -1 for failure, otherwise it returns
		//     the number of emails.
		//  
		public unsafe int CheckMail() {
			// A result of -1 means failure, so it must be checked before being used as a count.
			return Module1.MailMan_CheckMail(m_man);
		}

		// 
		//     Transfers email from the POP3 mailbox into a new EmailBundle.
		//     Returns null on failure.
		//  
		public unsafe EmailBundle TransferMail() {
			ClsEmailBundle *tmp;
			
			tmp = Module1.MailMan_TransferMail(m_man,0);
			if (tmp == null) { return null; }
			return new EmailBundle((void *)tmp);
		}

		// 
		//     Copies email from the POP3 mailbox into a new EmailBundle.
		//  
		public unsafe EmailBundle CopyMail() {
			ClsEmailBundle *tmp;
			
			tmp = Module1.MailMan_CopyMail(m_man,0);
			if (tmp == null) { return null; }
			return new EmailBundle((void *)tmp);
		}

		// 
		//     Sends all the emails in an EmailBundle.
		//  
		[return:MarshalAs(UnmanagedType.U1)]
		public unsafe bool SendBundle(EmailBundle bundle) {
			ClsEmailBundle *bundleimpl;
			ClsMailMan *objPtr = m_man;
			// SendBundle is the only method that checks the native pointer for null. The others
			// pass m_man through unchecked.
			if (objPtr == null) { return false; }
			if (bundle == null) { return false; }
			bundleimpl = (ClsEmailBundle *)bundle.GetImplementation();
			// A bundle whose native pointer is null is rejected here instead of being handed to
			// the native call.
			if (bundleimpl == null) { return false; }
			return Module1.MailMan_SendBundle(objPtr,bundleimpl,0);
		}

		// 
		//     Sends an individual email immediately.
		//  
		[return:MarshalAs(UnmanagedType.U1)]
		public unsafe bool SendEmail(Email email) {
			if (email == null) { return false; }
			// Only the retrieval of the native email pointer is held under the mutex. The send
			// itself runs after the release, so concurrent SendEmail calls are not serialized.
			WaitOnMutex();

			ClsEmail *emailimpl = (ClsEmail *)email.GetImplementation();
			// ReleaseMutex must run on the same thread that called WaitOne, or
			// System.Threading.Mutex throws ApplicationException.
			ReleaseMutex();
			// Returns false on a null email without touching the mutex.
			return Module1.MailMan_SendEmail(m_man,emailimpl,0);
		}

		// 
		//     Adds an email to the SMTP send queue, to be sent at a later time.
		//  
		[return:MarshalAs(UnmanagedType.U1)]
		public unsafe bool SendQ(Email email) {
			if (email == null) { return false; }
			ClsEmail *emailimpl = (ClsEmail *)email.GetImplementation();
			return Module1.MailMan_SendQ(m_man,emailimpl);
		}

		// 
		//     Sends to group of recipients (a distribution list) specified in a string array.
		//     The "TO", "CC", and "BCC" fields are ignored for the recipients.
		//  
		[return:MarshalAs(UnmanagedType.U1)]
		public unsafe bool SendToDistributionList(Email email, StringArray array) {
			if (array == null) { return false; }
			if (email == null) { return false; }
			ClsEmail *emailimpl;
			// The array is checked for null before the email, but both checks return false, so the
			// order does not change the result.
			ClsStringArray *arrayimpl = array.GetImplementation();
			emailimpl = (ClsEmail *)email.GetImplementation();
			return Module1.MailMan_SendToDistributionList(m_man,emailimpl,arrayimpl,0);
		}

		// Suppresses finalization of this object.
		public void cil() {
			// Only suppresses finalization. No finalizer is shown, and nothing is released.
			GC.SuppressFinalize(this);
		}

	}

}
