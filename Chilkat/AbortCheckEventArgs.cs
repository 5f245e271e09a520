/*
 * Holds one Abort flag, false when constructed, that an event handler can set and the code raising
 * the event reads back afterwards.
 */
using System;
using System.Runtime.InteropServices;

namespace Chilkat;

public class AbortCheckEventArgs : EventArgs
{
	private bool m_abort;

	public bool Abort
	{
		[return: MarshalAs(UnmanagedType.U1)]
		get
		{
			return m_abort;
		}
		[param: MarshalAs(UnmanagedType.U1)]
		set
		{
			m_abort = value;
		}
	}

	public AbortCheckEventArgs()
	{
		m_abort = false;
	}

	public void che()
	{
		GC.SuppressFinalize(this);
	}
}
