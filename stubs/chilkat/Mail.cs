// Stands in for the vendor's native Chilkat library: the mail path (MailMan, Email, XString), sending through System.Net.Mail.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Net.Mail;
using System.Runtime.InteropServices;
using System.Text;
using Chilkat;

namespace Chilkat
{
	// A native string: a block of UTF-16 text ending in a zero char.
	public struct XString { internal IntPtr s; }
}

internal unsafe partial class Module1
{
	// A native MailMan or Email is a memory block whose first field is a GCHandle to the state below.
	private class MailManState { public string Host = "", User = "", Password = "", LastError = ""; public int Port; }
	private class EmailState { public string From = "", Subject = "", Body = ""; public List<string> To = new List<string>(), Files = new List<string>(); }

	private static T State<T>(void* obj) { return (T)GCHandle.FromIntPtr(*(IntPtr*)obj).Target; }

	private static void* Bind(void* mem, object state)
	{
		*(IntPtr*)mem = GCHandle.ToIntPtr(GCHandle.Alloc(state));
		return mem;
	}

	internal static void* @new(uint size) { return Marshal.AllocHGlobal((int)size).ToPointer(); }
	internal static void delete(void* mem) { Marshal.FreeHGlobal((IntPtr)mem); }

	// XString: clear, set, text.
	internal static void bqw(XString* x) { Marshal.FreeHGlobal(x->s); x->s = IntPtr.Zero; }
	internal static void bqx(XString* x, char* text, int len) { bqw(x); x->s = Marshal.StringToHGlobalUni(new string(text, 0, len)); }
	internal static void* amf(XString* x)
	{
		if (x->s == IntPtr.Zero) x->s = Marshal.StringToHGlobalUni("");
		return x->s.ToPointer();
	}

	internal static ClsMailMan* MailMan_Create() { return (ClsMailMan*)Bind(@new((uint)IntPtr.Size), new MailManState()); }
	internal static int MailMan_GetSmtpPort(ClsMailMan* m) { return State<MailManState>(m).Port; }
	internal static void MailMan_PutSmtpPort(ClsMailMan* m, int port) { State<MailManState>(m).Port = port; }
	internal static void MailMan_PutSmtpHost(ClsMailMan* m, XString* x) { State<MailManState>(m).Host = CkMarshal.XToString(x); }
	internal static void MailMan_PutSmtpUsername(ClsMailMan* m, XString* x) { State<MailManState>(m).User = CkMarshal.XToString(x); }
	internal static void MailMan_PutSmtpPassword(ClsMailMan* m, XString* x) { State<MailManState>(m).Password = CkMarshal.XToString(x); }
	internal static void MailMan_GetLastErrorText(ClsMailMan* m, XString* x) { CkMarshal.StringToX(State<MailManState>(m).LastError, x); }
	// No unlock code is validated here.
	internal static bool MailMan_UnlockComponent(ClsMailMan* m, XString* code) { return false; }

	/// <summary>
	/// The progress argument is ignored, so no progress events are raised while sending, unlike
	/// Chilkat, which reports send progress to the caller.
	/// </summary>
	internal static bool MailMan_SendEmail(ClsMailMan* m, ClsEmail* email, int progress)
	{
		MailManState man = State<MailManState>(m);
		EmailState e = State<EmailState>(email);
		Encoding utf8 = new UTF8Encoding(false);
		try
		{
			using (MailMessage msg = new MailMessage())
			using (SmtpClient smtp = new SmtpClient(man.Host, man.Port == 0 ? 25 : man.Port))
			{
				msg.From = new MailAddress(e.From);
				foreach (string to in e.To) msg.To.Add(to);
				msg.Subject = e.Subject;
				msg.SubjectEncoding = utf8;
				msg.Body = e.Body;
				msg.BodyEncoding = utf8;
				foreach (string file in e.Files)
					msg.Attachments.Add(new Attachment(new FileStream(file, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), Path.GetFileName(file)));
				if (man.User != "") smtp.Credentials = new NetworkCredential(man.User, man.Password);
				smtp.Send(msg);
			}
			man.LastError = "";
			return true;
		}
		catch (Exception ex)
		{
			man.LastError = ex.Message;
			for (Exception inner = ex.InnerException; inner != null; inner = inner.InnerException) man.LastError += " " + inner.Message;
			return false;
		}
	}

	internal static ClsEmail* asn(ClsEmail* mem) { return (ClsEmail*)Bind(mem, new EmailState()); }
	internal static void Email_PutFrom(ClsEmail* m, XString* x) { State<EmailState>(m).From = CkMarshal.XToString(x); }
	internal static void Email_GetSubject(ClsEmail* m, XString* x) { CkMarshal.StringToX(State<EmailState>(m).Subject, x); }
	internal static void Email_PutSubject(ClsEmail* m, XString* x) { State<EmailState>(m).Subject = CkMarshal.XToString(x); }
	internal static void Email_PutBody(ClsEmail* m, XString* x) { State<EmailState>(m).Body = CkMarshal.XToString(x); }

	// Recipients separated by ',' or ';'.
	internal static bool Email_AddMultipleTo(ClsEmail* m, XString* x)
	{
		List<string> to = State<EmailState>(m).To;
		int before = to.Count;
		foreach (string s in CkMarshal.XToString(x).Split(',', ';'))
			if (s.Trim() != "") to.Add(s.Trim());
		return to.Count > before;
	}

	// The file is read when the mail is sent.
	internal static bool Email_AddFileAttachment(ClsEmail* m, XString* x)
	{
		string file = CkMarshal.XToString(x);
		// The path is kept even when the file does not exist, so a bad path fails only at send
		// time. Chilkat reads the file during this call and fails the call instead.
		State<EmailState>(m).Files.Add(file);
		return File.Exists(file);
	}
}
