using System;
using static Chilkat.NativeMethods;
namespace Chilkat
{
/// <summary>
/// This object intended to hold a few things from a HTTP response... the response code...
///  and the response buffer itself... etc.
/// 
/// </summary>
public partial class HttpResponse
{
    private unsafe ClsHttpResponse *m_resp;

    public unsafe HttpResponse(void *impl)
        :
        base()
    {

        // This wraps an existing native response without allocating. The pointer may be null if
        // the caller passes null.
        m_resp = (ClsHttpResponse *) impl;
    }


    public unsafe HttpResponse()
        :
        base()
    {
        // The 228-byte raw block must match what VirtualAdd_ClsHttpResponse constructs.
        ClsHttpResponse *mem = (ClsHttpResponse *) NativeMethods.@new(228u);
        bool constructed = false;
        ClsHttpResponse *resp = null;
        try
        {
            if (mem != null)
            {
                resp = VirtualAdd_ClsHttpResponse(mem);
            }
            // The flag is set only after construction succeeds, so a throw frees the raw block in
            // the finally block.
            constructed = true;
        }
        finally
        {
            if (!constructed)
            {
                NativeMethods.delete((void *) mem);
            }
        }
        m_resp = resp;
    }


    /// <summary>
    /// The response code
    /// 
    /// </summary>
    public unsafe int StatusCode
    {
        get
        {
            // The getters below all dereference m_resp on the native side with no null check here.
            return VirtualGetStatusCode_ClsHttpResponse(m_resp);
        }
    }


    /// <summary>
    /// the Content length
    /// 
    /// </summary>
    public unsafe int ContentLength
    {
        get
        {
            return VirtualGetContentLength_ClsHttpResponse(m_resp);
        }
    }


    /// <summary>
    /// the num of headers
    /// 
    /// </summary>
    public unsafe int NumHeaderFields
    {
        get
        {
            return VirtualGetNumHeaderFields_ClsHttpResponse(m_resp);
        }
    }


    /// <summary>
    /// the Num of cookies 
    /// 
    /// </summary>
    public unsafe int NumCookies
    {
        get
        {
            return VirtualGetNumCookies_ClsHttpResponse(m_resp);
        }
    }


    public void Destroy()
    {
        System.GC.SuppressFinalize(this);
        ReleaseNative();
    }
}

}
