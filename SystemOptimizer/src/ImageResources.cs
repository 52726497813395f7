/*
 * Hands out the suite's icons, one accessor for each place that uses one, and every accessor
 * returns IconProvider.ProgramIcon(), so the window, menu and toolbox images all show that one
 * icon. MainForm calls them while it builds its window and turns most of them into bitmaps.
 * Changing what one accessor returns changes only the place that calls it.
 */
using System.Drawing;
using StartupManager.Properties;

/// <summary>
/// The suite's icons: each is the one shared blank placeholder.
/// </summary>
static class ImageResources
{
    public static Icon ProgramIcon() { return IconProvider.ProgramIcon(); }
    /// <summary>
    /// ExitIcon through AboutIcon give MainForm's menu item images. SystemToolsIcon through
    /// TricksIcon fill its toolbox image list, where the order of the Add calls sets each item's
    /// image index.
    /// </summary>
    public static Icon ExitIcon() { return IconProvider.ProgramIcon(); }
    public static Icon CleanerIcon() { return IconProvider.ProgramIcon(); }
    public static Icon DefragIcon() { return IconProvider.ProgramIcon(); }
    public static Icon HomepageIcon() { return IconProvider.ProgramIcon(); }
    public static Icon DownloadpageIcon() { return IconProvider.ProgramIcon(); }
    public static Icon AboutIcon() { return IconProvider.ProgramIcon(); }
    public static Icon SystemToolsIcon() { return IconProvider.ProgramIcon(); }
    public static Icon MonitoringIcon() { return IconProvider.ProgramIcon(); }
    public static Icon BoostsIcon() { return IconProvider.ProgramIcon(); }
    public static Icon TuneupsIcon() { return IconProvider.ProgramIcon(); }
    public static Icon UninstallerIcon() { return IconProvider.ProgramIcon(); }
    public static Icon ServicesIcon() { return IconProvider.ProgramIcon(); }
    public static Icon GlobalInfoIcon() { return IconProvider.ProgramIcon(); }
    public static Icon UserInfoIcon() { return IconProvider.ProgramIcon(); }
    public static Icon TricksIcon() { return IconProvider.ProgramIcon(); }
}
