using System.Drawing;
using StartupManager.Properties;

/// <summary>
/// The suite's icons: each is the one shared blank placeholder.
/// </summary>
static class ImageResources
{
    public static Icon db() { return IconProvider.hv(); }
    public static Icon dc() { return IconProvider.hv(); }
    public static Icon dh() { return IconProvider.hv(); }
    public static Icon df() { return IconProvider.hv(); }
    public static Icon dg() { return IconProvider.hv(); }
    public static Icon de() { return IconProvider.hv(); }
    public static Icon ff() { return IconProvider.hv(); }
    public static Icon cw() { return IconProvider.hv(); }
    public static Icon cx() { return IconProvider.hv(); }
    public static Icon cu() { return IconProvider.hv(); }
    public static Icon ct() { return IconProvider.hv(); }
    public static Icon cv() { return IconProvider.hv(); }
    public static Icon da() { return IconProvider.hv(); }
    public static Icon cy() { return IconProvider.hv(); }
    public static Icon cz() { return IconProvider.hv(); }
    public static Icon cs() { return IconProvider.hv(); }
}
