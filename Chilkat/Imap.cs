using System;
using System.Runtime.InteropServices;
using static Chilkat.NativeMethods;
namespace Chilkat
{
/// <summary>
/// This is the primary IMAP (Internet Message Access Protocol) 4 client object. It allows
///  one to connect to an IMAP server and download emails. It will work with all standards
///  conforming IMAP servers
/// 
/// </summary>
public partial class Imap : IDisposable
{
    private unsafe ClsImap *m_imap;

    public unsafe Imap()
        :
        base()
    {
        // The 724-byte raw block must match what VirtualAdd_ClsImap constructs.
        ClsImap *mem = (ClsImap *) NativeMethods.@new(724u);
        bool constructed = false;
        ClsImap *imap = null;
        try
        {
            if (mem != null)
            {
                imap = VirtualAdd_ClsImap(mem);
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
        m_imap = imap;
    }


    /// <summary>
    /// Dispose releases the native object through Destroy.
    /// </summary>
    public virtual void Dispose()
    {
        Destroy();
    }


    /// <summary>
    /// Closes the connection with the IMAP server
    /// 
    /// </summary>
    public unsafe Boolean Disconnect()
    {

        // The native result is ignored, so this method always returns true.
        VirtualDisconnect_ClsImap(m_imap);
        return true;
    }


    /// <summary>
    /// Indicates if we're connected to a server or not
    /// 
    /// </summary>
    public unsafe Boolean IsConnected()
    {
        return VirtualIsConnected_ClsImap(m_imap);
    }


    /// <summary>
    /// Logs out of the IMAP session.
    /// 
    /// </summary>
    public unsafe Boolean Logout()
    {
        return VirtualLogout_ClsImap(m_imap);
    }


    /// <summary>
    /// Returns true if IMAP client is authenticated (read Login)
    /// 
    /// </summary>
    public unsafe Boolean IsLoggedIn()
    {
        return VirtualIsLoggedIn_ClsImap(m_imap);
    }


    /// <summary>
    /// returns the result of an imap search all...operation. returns false if failed ..or
    ///  if no messages are available..
    /// 
    /// </summary>
    public unsafe MessageSet GetAllUids()
    {
        ClsMessageSet *setImpl;
        // A null pointer from the native side means failure or no messages, and it is turned into
        // a null return.
        setImpl = VirtualGetAllUids_ClsImap(m_imap);
        if (setImpl == null)
        {
            return null;
        }

        return new Chilkat.MessageSet((void *) setImpl);
    }


    /// <summary>
    /// Retrieves a single email from the IMAP user's Inbox.  bUid = true retrieves by message
    ///  UID. False retrieves by message ID. In an IMAP session, a message is always identified
    ///  by UID (similar to POP3). However, there is a temporary ID that can also be used for
    ///  retrieval.  The advantage of the UID is that it is constant for a given email (otherwise,
    ///  operations such as flag changes or message deletions could change the IDs).
    /// 
    /// </summary>
    public unsafe Email FetchSingle(int msgId, Boolean bUid)
    {

        // The Inbox is selected before every fetch, so this method always reads from the Inbox,
        // whatever mailbox was selected before.
        VirtualSelectInbox_ClsImap(m_imap);
        ClsEmail *emailImpl;
        emailImpl = VirtualFetchSingle_ClsImap(m_imap, msgId, bUid);
        if (emailImpl == null)
        {
            return null;
        }

        return new Chilkat.Email((void *) emailImpl);
    }


    /// <summary>
    /// Retrieves the headers only. Leaves out the email body..  bUid = true retrieves by
    ///  message UID. False retrieves by message ID.
    /// 
    /// </summary>
    public unsafe Email FetchSingleHeader(int msgId, Boolean bUid)
    {

        // As in FetchSingle, the Inbox is selected first, so the ID is looked up in the Inbox.
        VirtualSelectInbox_ClsImap(m_imap);
        ClsEmail *emailImpl;
        emailImpl = VirtualFetchSingleHeader_ClsImap(m_imap, msgId, bUid);
        if (emailImpl == null)
        {
            return null;
        }

        return new Chilkat.Email((void *) emailImpl);
    }


    /// <summary>
    /// Use this method to fetch multiple emails from the Inbox based on UID.  If you try
    ///  to fetch multiple messages one at a time, it is a tremendous waste of resources as
    ///  the Inbox has to be selected for every request. Make an IMAP sequence set of the UIDs
    ///  you want to fetch, then use this method. This will result in much better performance
    ///  and a reduced load on the IMAP server.  Returns null if there is a communications
    ///  or authorization failure.  Returns non-null EmailBundle object on success. Check
    ///  the count of that object to see how many emails were retrieved.  0 emails retrieved
    ///  does not constitute failure.
    /// 
    /// </summary>
    public unsafe EmailBundle FetchBundle(MessageSet messageSet)
    {

        // A null set gives null, which is the same result as a communication failure.
        if (messageSet == null)
        {
            return null;
        }

        ClsEmailBundle *bundleImpl;
        ClsMessageSet *setImpl;
        // The native set is passed by pointer and stays owned by the MessageSet wrapper.
        setImpl = (ClsMessageSet *) messageSet.GetImplementation();
        bundleImpl = VirtualFetchBundle_ClsImap(m_imap, setImpl);
        if (bundleImpl == null)
        {
            // Null means failure; an empty bundle is a success.
            return null;
        }

        return new Chilkat.EmailBundle((void *) bundleImpl);
    }


    /// <summary>
    /// Use this method to efficiently fetch the headers for multiple emails from the Inbox
    ///  based on UID.  If you try to fetch multiple messages one at a time, it is a tremendous
    ///  waste of resources as the Inbox has to be selected for every request. Make an IMAP
    ///  sequence set of the UIDs you want to fetch, then use this method. This will result
    ///  in much better performance and a reduced load on the IMAP server.  Returns null
    ///  if there is a communications or authorization failure.  Returns non-null EmailBundle
    ///  object on success. Check the count of that object to see how many emails were retrieved.
    ///   0 emails retrieved does not constitute failure.
    /// 
    /// </summary>
    public unsafe EmailBundle FetchHeaders(MessageSet messageSet)
    {

        // A null set gives null, the same as a failed fetch.
        if (messageSet == null)
        {
            return null;
        }

        ClsEmailBundle *bundleImpl;
        ClsMessageSet *setImpl;
        setImpl = (ClsMessageSet *) messageSet.GetImplementation();
        bundleImpl = VirtualFetchHeaders_ClsImap(m_imap, setImpl);
        if (bundleImpl == null)
        {
            return null;
        }

        return new Chilkat.EmailBundle((void *) bundleImpl);
    }


    /// <summary>
    /// Same as <see cref="FetchBundle" /> method, but each RFC822 MIME formatted
    ///  string for each email is simply appended to the StringArray object, without being
    ///  loaded into a MIME object tree. This can be useful in situations where you only need
    ///  to save the email to a file and have no need for examining the MIME source.  It
    ///  is more efficient memory-wise to avoid loading the MIME as this would require the
    ///  MIME to be copied to a MIME object.  If the FetchBundle method is used, it is suggested
    ///  to call the <see cref="EmailBundle.ClearMime" qword="vo" /> on the EmailBundle
    ///  object to release the MIME source, thus providing sustainable memory efficiency (otherwise,
    ///  the MIME for an unlimited number of emails would be held in memory for the life
    ///  of the EmailBundle object.
    /// 
    /// </summary>
    public unsafe StringArray FetchBundleAsMime(MessageSet messageSet)
    {
        // A null set gives null without calling the native side.
        if (messageSet == null)
        {
            return null;
        }

        ClsStringArray *arrayImpl;
        ClsMessageSet *setImpl;
        setImpl = (ClsMessageSet *) messageSet.GetImplementation();
        arrayImpl = VirtualFetchBundleAsMime_ClsImap(m_imap, setImpl);
        if (arrayImpl == null)
        {
            return null;
        }

        return new Chilkat.StringArray((void *) arrayImpl);
    }


    /// <summary>
    /// Expunges any messages marked for deletion from the selected mailbox
    /// 
    /// </summary>
    public unsafe Boolean Expunge()
    {
        return VirtualExpunge_ClsImap(m_imap);
    }


    /// <summary>
    /// Same as calling Expunge followed by CloseMailbox.
    /// 
    /// </summary>
    public unsafe Boolean ExpungeAndClose()
    {
        return VirtualExpungeAndClose_ClsImap(m_imap);
    }


    /// <summary>
    /// The amount of time to wait when trying to receive incoming data (in millisec)
    ///  defaults to 0 - block forever
    /// 
    /// </summary>
    public unsafe int ReadTimeout
    {
        get
        {
            return VirtualGetReadTimeout_ClsImap(m_imap);
        }

        set
        {
            VirtualPut_ReadTimeout_ClsImap(m_imap, value);
        }

    }


    /// <summary>
    /// The amount of time to wait when connecting (in millisec) defaults to 0 - block forever
    /// 
    /// </summary>
    public unsafe int ConnectTimeout
    {
        get
        {
            return VirtualGetConnectTimeout_ClsImap(m_imap);
        }

        set
        {
            VirtualPut_ConnectTimeout_ClsImap(m_imap, value);
        }

    }


    public unsafe Boolean RefetchMailFlags(Email email)
    {
        if (email == null)
        {
            // A null email yields false, the same result as a failed refetch.
            return false;
        }

        ClsEmail *emailImpl;
        emailImpl = (ClsEmail *) email.GetImplementation();
        return VirtualRefetchMailFlags_ClsImap(m_imap, emailImpl);
    }


    /// <summary>
    /// Get the attachment size
    /// 
    /// </summary>
    public unsafe int GetMailAttachSize(Email email, int attachIndex)
    {
        if (email == null)
        {
            // A null email yields 0, which cannot be told apart from a zero-size attachment.
            return 0;
        }

        // This goes through the email's own native object rather than the IMAP session, so no
        // connection is used.
        return VirtualGetMailAttachSize_ClsEmail((ClsEmail *) email.GetImplementation(), attachIndex);
    }


    /// <summary>
    /// if set to true, any GPG signed or encrypted message will be automatically unwrapped
    ///  and the embedded mime will be fetched.
    /// 
    /// </summary>
    public unsafe Boolean AutoUnwrapSecurity
    {
        get
        {
            return VirtualGetAutoUnwrapSecurity_ClsImap(m_imap);
        }

        set
        {
            VirtualPut_AutoUnwrapSecurity_ClsImap(m_imap, value);
        }

    }


    /// <summary>
    /// The IMAP server's port:  IMAP SSL uses 993, IMAP TLS uses 143.  However there is
    ///  some flexibility as different providers may use different ports.
    /// 
    /// </summary>
    public unsafe int Port
    {
        get
        {
            return VirtualGetPort_ClsImap(m_imap);
        }

        set
        {
            // Per the property docs, 993 is used for implicit SSL and 143 for StartTLS. The value
            // should match the Ssl setting.
            VirtualPut_Port_ClsImap(m_imap, value);
        }

    }


    /// <summary>
    /// When Ssl is set equal to true, the IMAP module will use Implicit SSL, which means
    ///  that SSL (the secure sockets layer protocol) is initiated immediately at the start
    ///  of the IMAP session, even before sending the &quot;Login&quot; command. When Ssl
    ///  is equal to false, the <a href="mtd-imap-startTls.html">StartTLS</a> (RFC 2595)
    ///  method can still be called after the connection is established to switch to a TLS
    ///  (Transport Layer Security) session before sending an authenticated or encrypted
    ///  command such as &quot;Login&quot;.
    /// 
    /// </summary>
    public unsafe Boolean Ssl
    {
        get
        {
            return VirtualGetSsl_ClsImap(m_imap);
        }

        set
        {
            VirtualPut_Ssl_ClsImap(m_imap, value);
        }

    }


    public unsafe Boolean PeekMode
    {
        get
        {
            return VirtualGetPeekMode_ClsImap(m_imap);
        }

        set
        {
            VirtualPut_PeekMode_ClsImap(m_imap, value);
        }

    }


    public void Destroy()
    {
        System.GC.SuppressFinalize(this);
        // Finalization is suppressed first, then the native object is released.
        ReleaseNative();
    }
}

}
