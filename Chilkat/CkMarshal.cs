/*
 * Copies bytes and strings between managed memory and HGlobal buffers or XString objects; buffers
 * returned by ManagedToUnmanaged are released with free.
 */
using System;
using System.Runtime.InteropServices;

namespace Chilkat;

public partial class CkMarshal
{
	public static unsafe void* ManagedToUnmanaged(byte[] x, int* length)
	{
		int num = x.Length;
		// Clamps the length to the array: with 10 bytes, a request of 25 becomes 10 and 0 means
		// all 10; an empty array with 0 returns null.
		if (*length > num)
		{
			*length = num;
		}
		if (*length == 0)
		{
			num = x.Length;
			*length = num;
			if (num == 0)
			{
				return null;
			}
		}
		IntPtr intPtr = Marshal.AllocHGlobal(*length);
		Marshal.Copy(x, 0, intPtr, *length);
		return intPtr.ToPointer();
	}

	public static unsafe byte[] UnmanagedToManaged(byte* x, int length)
	{
		if (length != 0 && x != null)
		{
			IntPtr source = new IntPtr(x);
			byte[] array = new byte[length];
			Marshal.Copy(source, array, 0, length);
			return array;
		}
		return new byte[0];
	}

	public static unsafe void StringToX(string s, XString* x)
	{
		if (x != null)
		{
			Module1.bqw(x);
			// bqw runs even for a null or empty s; non-empty text is passed as s.Length UTF-16
			// units from a temporary buffer that is freed right after the call.
			if (s != null && s.Length != 0)
			{
				IntPtr intPtr = Marshal.StringToHGlobalUni(s);
				byte* ptr = (byte*)intPtr.ToPointer();
				Module1.bqx(x, (char*)ptr, s.Length);
				IntPtr ptr2 = new IntPtr(ptr);
				Marshal.FreeHGlobal(ptr2);
			}
		}
	}

	public static unsafe string XToString(XString* x)
	{
		if (x == null)
		{
			return string.Empty;
		}
		IntPtr ptr = new IntPtr(Module1.amf(x));
		return Marshal.PtrToStringUni(ptr);
	}

	public static unsafe void free(void* x)
	{
		if (x != null)
		{
			IntPtr ptr = new IntPtr(x);
			Marshal.FreeHGlobal(ptr);
		}
	}

	public void chg()
	{
		GC.SuppressFinalize(this);
	}
}
