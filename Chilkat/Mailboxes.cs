using System;
using static Chilkat.NativeMethods;
namespace Chilkat
{
/// <summary>
/// This class is not intended to be instantiated by external code.
/// 
/// </summary>
public partial class Mailboxes : IDisposable
{
    /// <summary>
    /// This may point to a native list owned elsewhere when built from a raw pointer.
    /// </summary>
    private unsafe ClsMailboxes *m_boxes;

    public unsafe Mailboxes(void *mboxes)
        :
        base()
    {

        // This wraps an existing pointer without allocating or copying.
        m_boxes = (ClsMailboxes *) mboxes;
    }


    public unsafe Mailboxes()
        :
        base()
    {
        // The 24-byte raw block must match what VirtualAdd_ClsMailboxes constructs.
        ClsMailboxes *mem = (ClsMailboxes *) NativeMethods.@new(24u);
        bool constructed = false;
        ClsMailboxes *boxes = null;
        try
        {
            if (mem != null)
            {
                boxes = VirtualAdd_ClsMailboxes(mem);
            }
            // If construction throws, the flag stays false and the finally block frees the raw
            // block.
            constructed = true;
        }
        finally
        {
            if (!constructed)
            {
                NativeMethods.delete((void *) mem);
            }
        }
        m_boxes = boxes;
    }


    /// <summary>
    /// Dispose releases the native side through Destroy.
    /// </summary>
    public virtual void Dispose()
    {
        Destroy();
    }


    /// <summary>
    /// Indicates if a mailbox is marked or not..
    /// 
    /// </summary>
    public unsafe Boolean IsMarked(int index)
    {
        ClsMailbox *mailbox;
        // When the index is out of range, the native lookup returns null and this method returns
        // false instead of throwing.
        mailbox = VirtualGetMailbox_ClsMailboxes(m_boxes, index);
        if (mailbox == null)
        {
            return false;
        }

        return VirtualIsMarked_ClsMailbox(mailbox);
    }


    /// <summary>
    /// If a mailbox has Inferiors (child mailboxes) then this method returns true.
    /// 
    /// </summary>
    public unsafe Boolean HasInferiors(int index)
    {
        ClsMailbox *mailbox;
        // An invalid index yields false, the same as a mailbox with no children.
        mailbox = VirtualGetMailbox_ClsMailboxes(m_boxes, index);
        if (mailbox == null)
        {
            return false;
        }

        return VirtualHasInferiors_ClsMailbox(mailbox);
    }


    /// <summary>
    /// Indicates if a mailbox is selectable or not
    /// 
    /// </summary>
    public unsafe Boolean IsSelectable(int index)
    {
        ClsMailbox *mailbox;
        // An invalid index yields false, the same as a non-selectable mailbox.
        mailbox = VirtualGetMailbox_ClsMailboxes(m_boxes, index);
        if (mailbox == null)
        {
            return false;
        }

        return VirtualIsSelectable_ClsMailbox(mailbox);
    }


    /// <summary>
    /// Returns the number of <see cref="Mailbox" /> in this object. If you want to retrieve
    ///  single ones at a time from a loop, you only call this once, and then use <see
    ///  cref="Mailboxes.GetMailbox" qword="set" /> to access the object in the loop.
    /// 
    /// </summary>
    public unsafe int Count
    {
        get
        {
            // Valid indexes run from 0 to Count - 1.
            return VirtualGetCount_ClsMailboxes(m_boxes);
        }
    }


    public void Destroy()
    {
        System.GC.SuppressFinalize(this);
        ReleaseNative();
    }
}

}
