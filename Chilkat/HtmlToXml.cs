using System;
using static Chilkat.NativeMethods;
namespace Chilkat
{
public partial class HtmlToXml
{
    private unsafe ClsHtmlToXml *m_conv;

    public unsafe HtmlToXml()
        :
        base()
    {
        // Raw storage comes from the native allocator; VirtualAdd_ClsHtmlToXml builds the object
        // in this block, so the 396-byte size must match what that call expects.
        ClsHtmlToXml *mem = (ClsHtmlToXml *) NativeMethods.@new(396u);
        bool constructed = false;
        ClsHtmlToXml *conv = null;
        try
        {
            if (mem != null)
            {
                conv = VirtualAdd_ClsHtmlToXml(mem);
            }
            // The flag is set only after construction returns, so if VirtualAdd throws, the
            // finally block frees the raw block rather than leaking it.
            constructed = true;
        }
        finally
        {
            if (!constructed)
            {
                NativeMethods.delete((void *) mem);
            }
        }
        // If the allocation returned null, m_conv stays null and every later call passes a null
        // pointer to the native side.
        m_conv = conv;
    }


    /// <summary>
    /// When &quot;Nbsp&quot; is set to true, all Non-breaking spaces (&amp;nbsp;)
    ///  are converted into the numeric character encoding &amp;#160;. This property is also
    ///  automatically in effect in a call to the <see cref="DropTextFormattingTags" /> method.
    ///  Setting this property to true is sometimes useful after removing/replacing select
    ///  tags and attributes. 
    /// 
    /// Default Value: false
    /// </summary>
    public unsafe int Nbsp
    {
        get
        {
            // The native value is returned as an int, so callers test for nonzero rather than a
            // Boolean.
            return VirtualGetNbsp_ClsHtmlToXml(m_conv);
        }

        set
        {
            VirtualPut_Nbsp_ClsHtmlToXml(m_conv, value);
        }

    }


    /// <summary>
    /// Changes all text formatting tags to empty (or just some whitespace), and also replaces
    ///  the &lt;body ...&gt; tag with &lt;body&gt;.
    /// </summary>
    public unsafe void DropTextFormattingTags()
    {
        VirtualDropTextFormattingTags_ClsHtmlToXml(m_conv);
    }


    /// <summary>
    /// Undoes what was done by <see cref="DropTextFormattingTags" /> .
    /// 
    /// </summary>
    public unsafe void UndropTextFormattingTags()
    {
        VirtualUndropTextFormattingTags_ClsHtmlToXml(m_conv);
    }


    /// <summary>
    /// Any tags not recognized by Chilkat will be dropped if this property is set equal
    ///  to true. Also, if the result of dropping unrecognized tags results in &quot;empty&quot;
    ///  tags (such as &lt;1&gt; or &lt;/2&gt;) they will all be deleted as stuff
    /// 
    /// Default Value: false
    /// </summary>
    public unsafe Boolean DropCustomTags
    {
        get
        {
            return VirtualGetDropCustomTags_ClsHtmlToXml(m_conv);
        }

        set
        {
            // The native side has no setter for this flag, so true and false map to two separate
            // drop and undrop calls.
            if (value == true)
            {
                VirtualDropCustomTags_ClsHtmlToXml(m_conv);
            }
            else
            {
                VirtualUndropCustomTags_ClsHtmlToXml(m_conv);
            }

        }

    }


    public void Destroy()
    {
        // Finalization is suppressed before the native object is released, so the finalizer cannot
        // release it a second time.
        System.GC.SuppressFinalize(this);
        ReleaseNative();
    }
}

}
