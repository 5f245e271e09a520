using System;
using static Chilkat.NativeMethods;
namespace Chilkat
{
/// <summary>
/// This is the Chilkat HTTP request object. It is used by <a href="mtd-http-putrequest.html">Http.PutRequest</a>
///  to send HTTP requests to a remote HTTP server.
/// 
/// </summary>
public partial class HttpRequest
{
    private unsafe ClsHttpRequest *m_req;

    public unsafe HttpRequest()
        :
        base()
    {
        // The 156-byte raw block must match the native object that VirtualAdd_ClsHttpRequest
        // constructs.
        ClsHttpRequest *mem = (ClsHttpRequest *) NativeMethods.@new(156u);
        bool constructed = false;
        ClsHttpRequest *req = null;
        try
        {
            if (mem != null)
            {
                req = VirtualAdd_ClsHttpRequest(mem);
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
        m_req = req;
    }


    /// <summary>
    /// Other wrappers use this raw pointer to pass the request to native calls. It stays owned by
    /// this object.
    /// </summary>
    public unsafe void* GetImplementation()
    {
        return m_req;
    }

    /// <summary>
    /// will specify post as the method.. for non uploads
    /// 
    /// </summary>
    public unsafe void UsePost()
    {
        // This selects the method for non-upload requests; the last Use* call made before sending
        // decides the method.
        VirtualUsePost_ClsHttpRequest(m_req);
    }


    /// <summary>
    /// will specify get as the method.. for non uploads(also the default)
    /// 
    /// </summary>
    public unsafe void UseGet()
    {
        VirtualUseGet_ClsHttpRequest(m_req);
    }


    /// <summary>
    /// specify the head method 
    /// 
    /// </summary>
    public unsafe void UseHead()
    {
        VirtualUseHead_ClsHttpRequest(m_req);
    }


    /// <summary>
    /// specify the usage of form-data usage for file uploads ..(media type &quot;post/multipart&quot;)
    /// 
    /// </summary>
    public unsafe void UseUpload()
    {
        // This selects multipart form-data for file uploads, not plain POST.
        VirtualUseUpload_ClsHttpRequest(m_req);
    }


    /// <summary>
    /// The number of request header fields that are in this object..
    /// 
    /// </summary>
    public unsafe int NumHeaderFields
    {
        get
        {
            return VirtualGetNumHeaderFields_ClsHttpRequest(m_req);
        }
    }


    /// <summary>
    /// The number of parameters that were passed in..
    /// 
    /// </summary>
    public unsafe int NumParams
    {
        get
        {
            return VirtualGetNumParams_ClsHttpRequest(m_req);
        }
    }


    public void Destroy()
    {
        System.GC.SuppressFinalize(this);
        ReleaseNative();
    }
}

}
