using System;
using static Chilkat.NativeMethods;
namespace Chilkat
{
/// <summary>
/// This is the main Chilkat HTTP 1.0 object. It allows your program to get text or binary
///  content from the Internet using HTTP protocol. It also allows you to control the process
///  a bit by manually unzipping compressed responses, following or stopping redirects with
///  the &quot;Location&quot; header, filtering requests and responses, and finding problematic
///  links (Broken links (HTTP 404), Server Errors (HTTP 5xx), Other HTTP Status Codes).
/// 
/// </summary>
public partial class Http
{
    private unsafe HttpMan *m_http;


    public unsafe Http()
        :
        base()
    {
        // The 832-byte raw block must match the native object that VirtualAdd_HttpMan constructs
        // in place.
        HttpMan *mem = (HttpMan *) NativeMethods.@new(832u);
        bool constructed = false;
        HttpMan *http = null;
        try
        {
            if (mem != null)
            {
                http = VirtualAdd_HttpMan(mem);
            }
            // Reached only when VirtualAdd returns normally; if it throws, the finally block
            // deletes the raw block.
            constructed = true;
        }
        finally
        {
            if (!constructed)
            {
                NativeMethods.delete((void *) mem);
            }
        }
        // A failed allocation leaves m_http null, and every property below then forwards a null
        // pointer.
        m_http = http;
    }


    /// <summary>
    /// Default Value: 6
    /// </summary>
    public unsafe int MaxConnections
    {
        get
        {
            return VirtualGetMaxConnections_HttpMan(m_http);
        }

        set
        {
            // The value is forwarded unchecked; any limit is enforced on the native side.
            VirtualPut_MaxConnections_HttpMan(m_http, value);
        }

    }


    /// <summary>
    /// Automatically save cookies received on requests (but not used... it stores for when
    ///  they might be sent in the future). Gets initialized by LoadLeash and saved to leash
    ///  file by SaveLeash
    /// 
    /// Default Value: false
    /// </summary>
    public unsafe Boolean SaveCookies
    {
        get
        {
            return VirtualGetSaveCookies_HttpMan(m_http);
        }

        set
        {
            VirtualPut_SaveCookies_HttpMan(m_http, value);
        }

    }


    /// <summary>
    /// Automatically send cookies from internal leash (that you previously saved/restored
    ///  with SaveLeash and LoadLeash, not the Cookie Manager). If AutoLocationRedirect=true
    ///  and you specify members in your own cookie leash, it will automatically update the
    ///  domain used to retrieve those cookies. also... new cookies that are saved are keyed
    ///  by domain. Therefore, it can keep track of mulitple cookie sets for various domains.
    /// 
    /// </summary>
    public unsafe Boolean SendCookies
    {
        get
        {
            return VirtualGetSendCookies_HttpMan(m_http);
        }

        set
        {
            VirtualPut_SendCookies_HttpMan(m_http, value);
        }

    }


    /// <summary>
    /// Set the port number for a proxy
    /// 
    /// Default Value: 0
    /// </summary>
    public unsafe int ProxyPort
    {
        get
        {
            return VirtualGetProxyPort_HttpMan(m_http);
        }

        set
        {
            // The documented default of 0 is forwarded as is; this wrapper gives zero no special
            // meaning.
            VirtualPut_ProxyPort_HttpMan(m_http, value);
        }

    }


    /// <summary>
    /// The maximum URL (in bytes) to be passed to downloadurl. URLs this long or longer
    ///  will be rejected. (intended to evade exploits of the mozilla browser)
    /// 
    /// Default Value: 4000
    /// </summary>
    public unsafe int MaxUrlLen
    {
        get
        {
            return VirtualGetMaxUrlLen_HttpMan(m_http);
        }

        set
        {
            // The documented rule is that URLs of this length or longer are rejected, so the
            // longest accepted URL is MaxUrlLen - 1 bytes, for example 3999 at the default.
            VirtualPut_MaxUrlLen_HttpMan(m_http, value);
        }

    }


    /// <summary>
    /// The maximum response (bytes) to accept from any downloadurl request. 
    /// 
    /// Default Value: 45000000
    /// </summary>
    public unsafe int MaxResponseSize
    {
        get
        {
            return VirtualGetMaxResponseSize_HttpMan(m_http);
        }

        set
        {
            // This is an int, so the largest limit that can be set is Int32.MaxValue bytes.
            VirtualPut_MaxResponseSize_HttpMan(m_http, value);
        }

    }


    /// <summary>
    /// Indicates to HTTP servers that Chilkat should pretend to be Microsoft Internet Explorer.
    /// 
    /// Default Value: false
    /// </summary>
    public unsafe Boolean MimicIE
    {
        get
        {
            return VirtualGetMimicIE_HttpMan(m_http);
        }

        set
        {
            VirtualPut_MimicIE_HttpMan(m_http, value);
        }

    }


    /// <summary>
    /// Indicates to HTTP servers that Chilkat should pretend to be Mozilla FireFox.
    /// 
    /// Default Value: false
    /// </summary>
    public unsafe Boolean MimicFireFox
    {
        get
        {
            return VirtualGetMimicFireFox_HttpMan(m_http);
        }

        set
        {
            VirtualPut_MimicFireFox_HttpMan(m_http, value);
        }

    }


    /// <summary>
    /// If set to true, then the Host header will be automatically created if you specified
    ///  a hostname in the DownloadUrl. If you want to add your own Host header to your HTTP
    ///  request, then you must set AutoAddHostHeader to false. If this property is set to
    ///  true, and you do add a Host header yourself it will not be added.
    /// 
    /// Default Value: false
    /// </summary>
    public unsafe Boolean AutoAddHostHeader
    {
        get
        {
            return VirtualGetAutoAddHostHeader_HttpMan(m_http);
        }

        set
        {
            VirtualPut_AutoAddHostHeader_HttpMan(m_http, value);
        }

    }


    /// <summary>
    /// The amount of time to wait before giving up when doing a connect (ms). Default is
    ///  0 - block forever.
    /// 
    /// Default Value: 0
    /// </summary>
    public unsafe int ConnectTimeout
    {
        get
        {
            return VirtualGetConnectTimeout_HttpMan(m_http);
        }

        set
        {
            // Per the property docs, the value is in milliseconds and 0 means wait without limit.
            VirtualPut_ConnectTimeout_HttpMan(m_http, value);
        }

    }


    /// <summary>
    /// The amount of time to wait when trying to receive incoming data. Defauls is 0 - block
    ///  forever.
    /// 
    /// Default Value: 0
    /// </summary>
    public unsafe int ReadTimeout
    {
        get
        {
            return VirtualGetReadTimeout_HttpMan(m_http);
        }

        set
        {
            // Per the property docs, 0 means wait without limit.
            VirtualPut_ReadTimeout_HttpMan(m_http, value);
        }

    }


    /// <summary>
    /// Was the response a redirected response? 
    /// 
    /// </summary>
    public unsafe Boolean WasRedirected
    {
        get
        {
            // Read-only; this reflects the most recent response.
            return VirtualGetWasRedirected_HttpMan(m_http);
        }
    }


    /// <summary>
    /// should follow redirects be followed automatically? 
    /// 
    /// Default Value: false
    /// </summary>
    public unsafe Boolean FollowRedirects
    {
        get
        {
            return VirtualGetFollowRedirects_HttpMan(m_http);
        }

        set
        {
            VirtualPut_FollowRedirects_HttpMan(m_http, value);
        }

    }


    /// <summary>
    /// The number of levels in the cache directory tree. Each level is two additional hex
    ///  digits in the tree. For example if NumCacheLevels=2 then there will be 257 directories
    ///  below the cache root. If NumCacheLevels=3, then there will be 65281 directories below
    ///  the cache root. The maximum value for NumCacheLevels is 127.
    /// 
    /// Default Value: 1
    /// </summary>
    public unsafe int NumCacheLevels
    {
        get
        {
            return VirtualGetNumCacheLevels_HttpMan(m_http);
        }

        set
        {
            // Per the property docs, each level adds two hex digits to the directory path, and 127
            // is the maximum. Range checking happens on the native side.
            VirtualPut_NumCacheLevels_HttpMan(m_http, value);
        }

    }


    /// <summary>
    /// The number of configured cache roots.
    /// 
    /// </summary>
    public unsafe int NumCacheRoots
    {
        get
        {
            // Read-only; roots are added through native calls.
            return VirtualGetNumCacheRoots_HttpMan(m_http);
        }
    }


    /// <summary>
    /// Does a cache update after downloading from the web.. (equals &quot;write&quot;)
    /// 
    /// Default Value: true
    /// </summary>
    public unsafe Boolean UpdateCache
    {
        get
        {
            return VirtualGetUpdateCache_HttpMan(m_http);
        }

        set
        {
            VirtualPut_UpdateCache_HttpMan(m_http, value);
        }

    }


    /// <summary>
    /// Use cached content whenever possible. (equals &quot;read&quot; maybe...) 
    /// 
    /// Default Value: true
    /// </summary>
    public unsafe Boolean FetchFromCache
    {
        get
        {
            return VirtualGetFetchFromCache_HttpMan(m_http);
        }

        set
        {
            VirtualPut_FetchFromCache_HttpMan(m_http, value);
        }

    }


    /// <summary>
    /// ignore cache no-cache tokens. don't treat the orginal request as if &quot;Cache-Control:
    ///  no-cache&quot; was in request. Even when not sending too. -- only for the first
    ///  request though?
    /// 
    /// Default Value: false
    /// </summary>
    public unsafe Boolean IgnoreNoCache
    {
        get
        {
            return VirtualGetIgnoreNoCache_HttpMan(m_http);
        }

        set
        {
            VirtualPut_IgnoreNoCache_HttpMan(m_http, value);
        }

    }


    /// <summary>
    /// Ignore must revalidate
    /// 
    /// Default Value: false
    /// </summary>
    public unsafe Boolean IgnoreMustRevalidate
    {
        get
        {
            return VirtualGetIgnoreMustRevalidate_HttpMan(m_http);
        }

        set
        {
            VirtualPut_IgnoreMustRevalidate_HttpMan(m_http, value);
        }

    }


    /// <summary>
    /// per the RFC draft. A value for the heuristic freshness control -- if the response
    ///  does not already specify freshness. This is the default freshness when no expiration
    ///  date or last modified date is known. The value is in seconds.
    /// 
    /// Default Value: 86400
    /// </summary>
    public unsafe int DefaultFreshPeriod
    {
        get
        {
            return VirtualGetDefaultFreshPeriod_HttpMan(m_http);
        }

        set
        {
            // The value is in seconds; the default of 86400 is one day.
            VirtualPut_DefaultFreshPeriod_HttpMan(m_http, value);
        }

    }


    /// <summary>
    /// The algorithm used to compute freshness when either LM-Factor or DefaultFreshPeriod
    ///  is used: 0, &quot;use only defaultfreshperiod&quot; 1, &quot;fraction of time since
    ///  last modified&quot; 2, &quot;fraction of time until expires&quot;
    /// 
    /// Default Value: 1
    /// </summary>
    public unsafe int FreshnessAlgorithm
    {
        get
        {
            return VirtualGetFreshnessAlgorithm_HttpMan(m_http);
        }

        set
        {
            // Valid values are 0, 1 and 2, as listed in the property docs. Other values are
            // forwarded unchecked.
            VirtualPut_FreshnessAlgorithm_HttpMan(m_http, value);
        }

    }


    /// <summary>
    /// the Last modified factor: a number between 0 and 100 inclusive. will be divided
    ///  by 100 again at some point
    /// 
    /// Default Value: 10
    /// </summary>
    public unsafe int LMFactor
    {
        get
        {
            return VirtualGetLMFactor_HttpMan(m_http);
        }

        set
        {
            // Per the property docs, this is a percentage from 0 to 100, so the default of 10
            // means a factor of 0.10.
            VirtualPut_LMFactor_HttpMan(m_http, value);
        }

    }


    /// <summary>
    /// Maximum value for a fresh period. 0 = no maximum. The value is in seconds.
    /// 
    /// Default Value: 0
    /// </summary>
    public unsafe int MaxFreshPeriod
    {
        get
        {
            return VirtualGetMaxFreshPeriod_HttpMan(m_http);
        }

        set
        {
            // Per the property docs, 0 means no upper bound.
            VirtualPut_MaxFreshPeriod_HttpMan(m_http, value);
        }

    }


    /// <summary>
    /// Minimum value for a fresh period. This is how long a document is assumed to be fresh
    ///  for after being fetched from a server. The value is in seconds.
    /// 
    /// 
    /// Default Value: 0
    /// </summary>
    public unsafe int MinFreshPeriod
    {
        get
        {
            return VirtualGetMinFreshPeriod_HttpMan(m_http);
        }

        set
        {
            VirtualPut_MinFreshPeriod_HttpMan(m_http, value);
        }

    }


    public void Destroy()
    {
        System.GC.SuppressFinalize(this);
        // Release happens after SuppressFinalize, so the native object is freed at most once
        // through this path.
        ReleaseNative();
    }
}

}
