using System;
namespace Chilkat
{
/// <summary>
/// This class contains a collection of miscellaneous static HTML utility methods.
/// 
/// </summary>
public partial class HtmlUtil
{

    /// <summary>
    /// This wrapper owns no native pointer of its own.
    /// </summary>
    public HtmlUtil()
        :
        base()
    {
    }


    /// <summary>
    /// Destroy suppresses finalization and then releases the native side, the same order as in the
    /// other wrappers.
    /// </summary>
    public void Destroy()
    {
        System.GC.SuppressFinalize(this);
        ReleaseNative();
    }
}

}
