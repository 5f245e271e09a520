/*
 * Wraps a 32-byte native object by pointer and forwards each operation to a Module1 routine. An
 * instance either allocates and owns that object, or adopts a pointer handed in through the void*
 * constructor. m_owned records which case applies, so Dispose frees only what this instance
 * allocated. GetImplementation exposes the raw pointer so other wrappers can pass it into their
 * own native calls.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Chilkat;

public class StringArray : IDisposable
{
	private unsafe ClsStringArray* m_strings;
	/// <summary>
	/// True only after one of the allocating constructors; the adopting constructor leaves it at
	/// its default of false.
	/// </summary>
	private bool m_owned;

	/// <summary>
	/// The returned pointer stays valid only until an owning wrapper is disposed.
	/// </summary>
	public unsafe ClsStringArray* GetImplementation()
	{
		return m_strings;
	}

	public unsafe StringArray(StringArray cc)
	{
		// Allocates and owns a new native object, using the same 32-byte pattern as the
		// parameterless constructor.
		ClsStringArray* mem = (ClsStringArray*)Module1.@new(32u);
		bool constructed = false;
		ClsStringArray* strings;
		try
		{
			if (mem != null)
			{
				strings = Module1.asm(mem);
			}
			else
			{
				strings = null;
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
		m_strings = strings;
		m_owned = true;
	}

	public unsafe StringArray(void* a)
	{
		// Takes the pointer as given, with no null check and no allocation.
		m_strings = (ClsStringArray*)a;
	}

	public unsafe StringArray()
	{
		// If the construct call throws, the finally block frees the raw block; a failed allocation
		// leaves m_strings null.
		ClsStringArray* mem = (ClsStringArray*)Module1.@new(32u);
		bool constructed = false;
		ClsStringArray* strings;
		try
		{
			if (mem != null)
			{
				strings = Module1.asm(mem);
			}
			else
			{
				strings = null;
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
		m_strings = strings;
		m_owned = true;
	}

	public unsafe virtual void Dispose()
	{
		// Frees only the block this wrapper allocated itself. An adopted handle stays with its
		// owner.
		if (m_owned && m_strings != null)
		{
			Module1.delete(m_strings);
			m_strings = null;
		}
	}

	[SpecialName]
	public static StringArray op_Assign(StringArray lhs, StringArray rhs)
	{
		return lhs;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	public unsafe bool RemoveAt(int index)
	{
		return Module1.bwj(m_strings, index);
	}

	public unsafe bool Crlf
	{
		[return: MarshalAs(UnmanagedType.U1)]
		get
		{
			return Module1.bwn(m_strings);
		}
		[param: MarshalAs(UnmanagedType.U1)]
		set
		{
			Module1.bwo(m_strings, value);
		}
	}

	public unsafe bool Trim
	{
		[return: MarshalAs(UnmanagedType.U1)]
		get
		{
			return Module1.bwp(m_strings);
		}
		[param: MarshalAs(UnmanagedType.U1)]
		set
		{
			Module1.bwq(m_strings, value);
		}
	}

	public unsafe bool Unique
	{
		[return: MarshalAs(UnmanagedType.U1)]
		get
		{
			return Module1.bwr(m_strings);
		}
		[param: MarshalAs(UnmanagedType.U1)]
		set
		{
			Module1.bws(m_strings, value);
		}
	}

	public unsafe int Count => Module1.bxa(m_strings);

	[return: MarshalAs(UnmanagedType.U1)]
	public unsafe bool Clear()
	{
		return Module1.bwy(m_strings);
	}

	public unsafe void Sort([MarshalAs(UnmanagedType.U1)] bool ascending)
	{
		Module1.bxb(m_strings, ascending);
	}

	public void chh()
	{
		GC.SuppressFinalize(this);
	}
}
