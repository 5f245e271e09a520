using System;
using static Chilkat.NativeMethods;
namespace Chilkat
{
/// <summary>
/// Encapsulates an IMAP Message Set -- used to indicate a binding set of message UIDs
///  (or sequence numbers)
/// 
/// </summary>
public partial class MessageSet : IDisposable
{
    private unsafe ClsMessageSet *m_set;

    public unsafe MessageSet(void *mset)
        :
        base()
    {

        // This wraps a native set returned by Imap, such as from GetAllUids, without copying it.
        m_set = (ClsMessageSet *) mset;
    }


    public unsafe MessageSet()
        :
        base()
    {
        // The 28-byte raw block must match what VirtualAdd_ClsMessageSet constructs.
        ClsMessageSet *mem = (ClsMessageSet *) NativeMethods.@new(28u);
        bool constructed = false;
        ClsMessageSet *set = null;
        try
        {
            if (mem != null)
            {
                set = VirtualAdd_ClsMessageSet(mem);
            }
            // If construction throws, the raw block is deleted in the finally block.
            constructed = true;
        }
        finally
        {
            if (!constructed)
            {
                NativeMethods.delete((void *) mem);
            }
        }
        m_set = set;
    }


    public virtual void Dispose()
    {
        Destroy();
    }


    /// <summary>
    /// Imap fetch methods read this pointer; it stays owned by this wrapper.
    /// </summary>
    public unsafe void* GetImplementation()
    {
        return m_set;
    }

    /// <summary>
    /// does object contain id
    /// 
    /// </summary>
    public unsafe Boolean ContainsId(int id)
    {
        return VirtualContainsId_ClsMessageSet(m_set, id);
    }


    /// <summary>
    /// removes an id from the object
    /// 
    /// </summary>
    public unsafe void RemoveId(int id)
    {
        // The ID is forwarded as is; what happens for an absent ID is decided natively.
        VirtualRemoveId_ClsMessageSet(m_set, id);
    }


    /// <summary>
    /// inserts an id into the object
    /// 
    /// </summary>
    public unsafe void InsertId(int id)
    {
        // Whether duplicates are kept is decided natively.
        VirtualInsertId_ClsMessageSet(m_set, id);
    }


    /// <summary>
    /// indicates if the IDs contained are &quot;uids&quot;... or regular message ids...
    /// 
    /// Default Value: false
    /// </summary>
    public unsafe Boolean HasUids
    {
        get
        {
            return VirtualGetHasUids_ClsMessageSet(m_set);
        }

        set
        {
            // This must match the kind of IDs inserted; the Imap fetch methods use it to interpret
            // the set.
            VirtualPut_HasUids_ClsMessageSet(m_set, value);
        }

    }


    /// <summary>
    /// retrieves an id... use with &quot;count&quot; for iteration...
    /// 
    /// </summary>
    public unsafe int GetId(int index)
    {
        // The index should be in the range 0 to Count - 1; it is forwarded unchecked.
        return VirtualGetId_ClsMessageSet(m_set, index);
    }


    /// <summary>
    /// count of some number..
    /// 
    /// </summary>
    public unsafe int Count
    {
        get
        {
            return VirtualGetCount_ClsMessageSet(m_set);
        }
    }


    public void Destroy()
    {
        System.GC.SuppressFinalize(this);
        // Finalization is suppressed, then the native set is released.
        ReleaseNative();
    }
}

}
