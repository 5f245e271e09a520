// Stands in for the vendor's native Chilkat library: the pieces of the wrapper's partial classes that came with it.
using System;
using System.Runtime.InteropServices;
using System.Runtime.Serialization;

namespace Chilkat
{
	public partial class CkMarshal
	{
		public static unsafe string AnsiToString(sbyte* s)
		{
			return s == null ? string.Empty : Marshal.PtrToStringAnsi((IntPtr)s);
		}
	}

	public partial class Zip
	{
		// Nothing registers a Zip under a callback key, so this finds one only if the table holds it.
		internal static Zip LookupZip(int key)
		{
			return m_zipObjects[key] as Zip;
		}
	}

	public partial class Email
	{
		void ISerializable.GetObjectData(SerializationInfo info, StreamingContext context)
		{
			throw new NotSupportedException("Email cannot be serialized.");
		}
	}

	// Releasing the native objects belongs to the vendor's library; these classes are not used by the program.
	public partial class HtmlToXml { partial void ReleaseNative(); }
	public partial class HtmlUtil { partial void ReleaseNative(); }
	public partial class Http { partial void ReleaseNative(); }
	public partial class HttpRequest { partial void ReleaseNative(); }
	public partial class HttpResponse { partial void ReleaseNative(); }
	public partial class Imap { partial void ReleaseNative(); }
	public partial class Mailboxes { partial void ReleaseNative(); }
	public partial class MessageSet { partial void ReleaseNative(); }
}
