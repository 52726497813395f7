/*
 * Entry point: runs MainForm in a message loop on an STA thread. Any exception that escapes
 * Application.Run is shown with its full text before Main returns and the program ends. The static
 * address fields are read by MainForm's menu handlers and by the tests.
 */
using System;
using System.Windows.Forms;

static class Program
{
    public static string HelpUrl = "https://www.vistatuneup.example/";
    public static string ManualUrl = "https://www.vistatuneup.example/manual";
    public static string ForumUrl = "https://www.vistatuneup.example/";
    public static string WebsiteUrl = "https://www.vistatuneup.example/site";
    public static string ContactUrl = "https://www.vistatuneup.example/contact";
    public static string ReleaseNotesUrl = "https://www.vistatuneup.example/releasenotes";

    /// <summary>
    /// The main entry point for the application.
    /// </summary>
    [STAThread]
    static void Main()
    {
        try
        {
            Application.EnableVisualStyles();
            // This has to come before any window is created, because Windows Forms throws if it is
            // called after that.
            Application.SetCompatibleTextRenderingDefault(false);
            Application.Run(new MainForm());
        }
        catch (Exception ex)
        {

            MessageBox.Show(ex.ToString(), "Vista TuneUp Suite", MessageBoxButtons.OK, MessageBoxIcon.Hand);
        }
    }
}
