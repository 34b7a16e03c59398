internal sealed partial class ImageResources {
    /// <summary>
    /// A static image slot that every caller in the process shares; like all the fields below, it
    /// starts as null until some code assigns it.
    /// </summary>
    private static System.Drawing.Image cachedImage1;

    private static System.Drawing.Image cachedImage2;

    private static System.Drawing.Image cachedImage3;

    private static System.Drawing.Image cachedImage4;

    private static System.Drawing.Image cachedImage5;

    private static System.Drawing.Image cachedImage6;

    private static System.Drawing.Image cachedImage7;

    private static System.Drawing.Image cachedImage8;

    private static System.Drawing.Image cachedImage9;

    private static System.Drawing.Image cachedImage10;

    private static System.Drawing.Image cachedImage11;

    private static System.Drawing.Image cachedImage12;

    private static System.Drawing.Image cachedImage13;

    private static System.Drawing.Image cachedImage14;

    private static System.Drawing.Image cachedImage15;

    /// <summary>
    /// The only slot typed as Icon rather than Image, so it cannot hold the same values as the
    /// slots around it.
    /// </summary>
    private static System.Drawing.Icon cachedIcon;

    private static System.Drawing.Image cachedImage16;

    private static System.Drawing.Image cachedImage17;

    /// <summary>
    /// A private constructor stops code outside this class from creating instances, so only its
    /// static members are used.
    /// </summary>
    private ImageResources() {
    }
}
