using System.Drawing;
using StartupManager.Properties;

/// <summary>
/// The suite's icons: each is the one shared blank placeholder.
/// </summary>
static class ImageResources
{
    public static Icon db() { return IconProvider.ProgramIcon(); }
    public static Icon dc() { return IconProvider.ProgramIcon(); }
    public static Icon dh() { return IconProvider.ProgramIcon(); }
    public static Icon df() { return IconProvider.ProgramIcon(); }
    public static Icon dg() { return IconProvider.ProgramIcon(); }
    public static Icon de() { return IconProvider.ProgramIcon(); }
    public static Icon ff() { return IconProvider.ProgramIcon(); }
    public static Icon cw() { return IconProvider.ProgramIcon(); }
    public static Icon cx() { return IconProvider.ProgramIcon(); }
    public static Icon cu() { return IconProvider.ProgramIcon(); }
    public static Icon ct() { return IconProvider.ProgramIcon(); }
    public static Icon cv() { return IconProvider.ProgramIcon(); }
    public static Icon da() { return IconProvider.ProgramIcon(); }
    public static Icon cy() { return IconProvider.ProgramIcon(); }
    public static Icon cz() { return IconProvider.ProgramIcon(); }
    public static Icon cs() { return IconProvider.ProgramIcon(); }
}
