/*
 * Wraps a 140-byte native object held by pointer and forwards each query and setting to a Module1
 * routine along with that pointer. The constructor allocates the object and Dispose deletes it;
 * the members in between pass the pointer on without checking it. Email and StringArray arguments
 * are unwrapped to their own native pointers before the call, and a null argument returns false
 * without reaching native code.
 */
using System;
using System.Runtime.InteropServices;

namespace Chilkat;

public class BlackList : IDisposable
{
	private unsafe ClsBlackList* m_bl;

	public unsafe BlackList()
	{
		// If the construct call throws, constructed stays false and the finally block deletes the
		// raw allocation; a failed allocation simply leaves m_bl null.
		ClsBlackList* mem = (ClsBlackList*)Module1.@new(140u);
		bool constructed = false;
		ClsBlackList* bl;
		try
		{
			if (mem != null)
			{
				bl = Module1.agn(mem);
			}
			else
			{
				bl = null;
			}
			constructed = true;
		}
		finally
		{
			if (!constructed)
			{
				Module1.delete(mem);
			}
		}
		m_bl = bl;
	}

	public unsafe virtual void Dispose()
	{
		// Nulling the pointer after the delete makes a second Dispose call a no-op.
		if (m_bl != null)
		{
			Module1.delete(m_bl);
			m_bl = null;
		}
	}

	[return: MarshalAs(UnmanagedType.U1)]
	public unsafe bool IsEmailBlackListed(Email email)
	{
		ClsEmail* emailImpl;
		if (email == null)
		{
			return false;
		}
		emailImpl = (ClsEmail*)email.GetImplementation();
		return Module1.ahe(m_bl, emailImpl);
	}

	public unsafe int Count => Module1.agw(m_bl);

	public unsafe bool BanDotInfo
	{
		[return: MarshalAs(UnmanagedType.U1)]
		get
		{
			return Module1.agy(m_bl);
		}
		[param: MarshalAs(UnmanagedType.U1)]
		set
		{
			Module1.agz(m_bl, value);
		}
	}

	public unsafe bool BanDotBiz
	{
		[return: MarshalAs(UnmanagedType.U1)]
		get
		{
			return Module1.aha(m_bl);
		}
		[param: MarshalAs(UnmanagedType.U1)]
		set
		{
			Module1.ahb(m_bl, value);
		}
	}

	[return: MarshalAs(UnmanagedType.U1)]
	public unsafe bool ExtractEmailDomains(Email email, StringArray sa)
	{
		if (email == null)
		{
			return false;
		}
		if (sa == null)
		{
			return false;
		}
		ClsEmail* emailImpl = (ClsEmail*)email.GetImplementation();
		ClsStringArray* saImpl = sa.GetImplementation();
		return Module1.agr(m_bl, emailImpl, saImpl);
	}

	[return: MarshalAs(UnmanagedType.U1)]
	public unsafe bool ExtractEmailIpAddresses(Email email, StringArray sa)
	{
		if (email == null)
		{
			return false;
		}
		if (sa == null)
		{
			return false;
		}
		ClsEmail* emailImpl = (ClsEmail*)email.GetImplementation();
		ClsStringArray* saImpl = sa.GetImplementation();
		return Module1.ahh(m_bl, emailImpl, saImpl);
	}

	public void chf()
	{
		GC.SuppressFinalize(this);
	}
}
