/*
 * Builds the suite's main window and sends its clicks on to the pages and dialogs. The constructor
 * runs the designer setup, then SetupForm fills the toolbox groups and their image list, sets the
 * menu images, title and icon, and docks the welcome panel. On Load a failed licence check shows
 * the not-registered dialog modally, and choosing Exit there ends the application. Toolbox and
 * menu clicks map to a file beside the executable, which OpenControlP starts, or to a web address
 * from Program. Any failure becomes a warning box instead of an exception.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.Win32;
using System.Diagnostics;
using GDRSolutions.Controls;
using StartupManager.Properties;


public sealed partial class MainForm : System.Windows.Forms.Form
{
    public MainForm()
    {
        InitializeComponent();
        // SetupForm fills toolbx, panel and the menu items, so it has to follow
        // InitializeComponent.
        SetupForm();
    }

    private void SetupForm()
    {
        SetupToolBox();

        AddMenuImages();

        Text = AssemblyInfo.ProductName();
        
        Icon = ImageResources.ProgramIcon();
        
        panel.Controls.Add(new WelcomePanel());
        // Fill docking makes the welcome panel take all of panel's client area and resize with it.
        panel.Controls[0].Dock = DockStyle.Fill;
    }

    private void Main_Load(object sender, EventArgs e)
    {
        // Starts as None, so a licensed copy never sees the dialog and goes on running.
        DialogChoice choice = DialogChoice.None;

        if(LicenseChecker.IsLicensed() == false)
        {
            ExitConfirmDialog dlg = new ExitConfirmDialog();
            // ShowDialog blocks until the dialog closes, so Choice is read only after the user has
            // answered. Continue or the window's close box leaves it None.
            dlg.ShowDialog(this);
            choice = dlg.Choice;
        }

        if(choice == DialogChoice.Exit)
        {
         // Application.Exit closes every open form and ends the message loop, so Application.Run
         // in Main returns and the program stops.
         Application.Exit();   
        }

    }


    /// <summary>
    /// Returns true only when the given version is newer than the file version: major is compared
    /// first, and minor only when the majors are equal. With a file version of 2.5, (3,0) and (2,6)
    /// give true, while (2,5) and (1,9) give false.
    /// </summary>
    private bool testver(int major, int minor)
    {
        if (major > AssemblyInfo.FileMajorVersion())
            return true;

        if (major == AssemblyInfo.FileMajorVersion())
            if (minor > AssemblyInfo.FileMinorVersion())
                return true;

        return false;
    }   
   
    private void AddMenuImages()
    {
        exitToolStripMenuItem.Image = ImageResources.ExitIcon().ToBitmap();
        cleanUpLiteStripMenuItem.Image = ImageResources.CleanerIcon().ToBitmap();
        defragToolStripMenuItem.Image = ImageResources.DefragIcon().ToBitmap();
        homepageToolStripMenuItem.Image = ImageResources.HomepageIcon().ToBitmap();
        downloadpageToolStripMenuItem.Image = ImageResources.DownloadpageIcon().ToBitmap();
        aboutToolStripMenuItem.Image = ImageResources.AboutIcon().ToBitmap();
    }

    #region ToolbarStuff

    private void SetupToolBox()
    {
        // Image indexes follow the Add order: 0 System Tools, 1 Monitoring, 2 Boosts, 3 Tuneups, 4
        // Uninstaller, 5 Services, 6 Global Info, 7 User Info, 8 Tricks. The ToolboxItem numbers
        // below must match these.
        ImageList il = new ImageList();
        il.Images.Add(ImageResources.SystemToolsIcon().ToBitmap());
        il.Images.Add(ImageResources.MonitoringIcon().ToBitmap());
        il.Images.Add(ImageResources.BoostsIcon().ToBitmap());
        il.Images.Add(ImageResources.TuneupsIcon().ToBitmap());
        il.Images.Add(ImageResources.UninstallerIcon().ToBitmap());
        il.Images.Add(ImageResources.ServicesIcon().ToBitmap());
        il.Images.Add(ImageResources.GlobalInfoIcon().ToBitmap());
        il.Images.Add(ImageResources.UserInfoIcon().ToBitmap());
        il.Images.Add(ImageResources.TricksIcon().ToBitmap());


        toolbx.ImageList = il;

        // Setup first group
        ToolboxGroup tg1 = new ToolboxGroup("System Optimization");
        tg1.Items.Add(new ToolboxItem("System Tools", 0, null));
        tg1.Items.Add(new ToolboxItem("Boosts", 2, null));
        tg1.Items.Add(new ToolboxItem("Tuneups", 3, null));
        tg1.Items.Add(new ToolboxItem("Tricks", 8, null));
        tg1.Items.Add(new ToolboxItem("Services", 5, null));
        tg1.Items.Add(new ToolboxItem("Monitoring", 1, null));
        tg1.Expanded = true;
        // Groups are keyed by caption, and Dictionary.Add throws on a repeated key, so no two
        // group captions may be the same.
        toolbx.Groups.Add(tg1.Caption, tg1);

        // Setup second group
        ToolboxGroup tg2 = new ToolboxGroup("Information");
        tg2.Items.Add(new ToolboxItem("Global Info", 6, null));
        tg2.Items.Add(new ToolboxItem("User Info", 7, null));
        tg2.Expanded = true;
        toolbx.Groups.Add(tg2.Caption, tg2);

        

        // Setup third group
        ToolboxGroup tg3 = new ToolboxGroup("Tools");
        tg3.Items.Add(new ToolboxItem("Uninstaller", 4, null));
        tg3.Expanded = true;
        toolbx.Groups.Add(tg3.Caption, tg3);
    }
    #endregion

    #region ToolboxClick

    private void toolbx_MouseClick(object sender, MouseEventArgs e)
    {
        // Get the selected item
        ToolboxItem ti = toolbx.SelectedItem;

        // A click on a group caption or on empty space leaves no selected item, so nothing is
        // started.
        if (ti != null)
        {
            // Matches on the caption text, so these strings must equal those given in
            // SetupToolBox. A caption with no case here does nothing.
            switch (ti.Caption)
            {
                case "System Tools":
                    OpenControlP(Application.StartupPath + @"\sys");
                    break;
                case "Monitoring":
                    OpenControlP(Application.StartupPath + @"\Mon");
                    break;
                case "Boosts":
                    OpenControlP(Application.StartupPath + @"\speed");
                    break;
                case "Tuneups":
                    OpenControlP(Application.StartupPath + @"\tune");
                    break;
                case "Services":
                    OpenControlP(Application.StartupPath + @"\services");
                    break;
                case "Tricks":
                    OpenControlP(Application.StartupPath + @"\handys");
                    break;
                case "Global Info":
                    OpenControlP(Application.StartupPath + @"\global");
                    break;
                case "User Info":
                    OpenControlP(Application.StartupPath + @"\user");
                    break;
                case "Uninstaller":
                    OpenControlP(Application.StartupPath + @"\UNINSTALLER_PAGE");
                    break;
                
            }
        }
    }
    #endregion

    #region Methods

    private void OpenControlP(string page)
    {
        try
        {
            // ErrorDialog false keeps Windows from showing its own failure dialog. A page that
            // cannot be started (for example a missing file) then throws into the catch below.
            ProcessStartInfo psi = new ProcessStartInfo(page, string.Empty);
            psi.CreateNoWindow = false;
            psi.ErrorDialog = false;
            psi.LoadUserProfile = true;
            Process.Start(psi);                 
        }
        catch (Exception ex)
        {
            // Any exception from starting the page ends here as a warning owned by this window.
            // The page is not retried.
            MessageBox.Show(this,"Error running this page: " + ex.Message, "Vista TuneUp Suite", MessageBoxButtons.OK, MessageBoxIcon.Warning);

        }

    }
    #endregion
     
    #region Program shortcuts
    private void CloseProgram(object sender, EventArgs e)
    {
        Close();
    }

    #endregion

    #region Main Tabs Menu

    private void aboutVTUS(object sender, EventArgs e)
    {
        AboutForm f = new AboutForm();
        f.ShowDialog(this);
        // A form shown with ShowDialog is not disposed when it closes, so it is disposed here once
        // the dialog returns.
        f.Dispose();



    }

    private void OpenCleaner(object sender, EventArgs e)
    {
        OpenControlP(Application.StartupPath + @"\cleaner");
    }

    private void OpenOptions(object sender, EventArgs e)
    {
        OptionsForm od = new OptionsForm();
        od.ShowDialog(this);
        od.Dispose();
    }
   #endregion


    #region General Stuff

    private void OpenDownload(object sender, EventArgs e)
    {
        // Process.Start with an address leaves the opening to the shell. If it throws for any
        // reason, the address is shown in a warning. OpenHome below does the same with HelpUrl.
        string thepage = Program.ForumUrl;
        try
        {
            Process.Start(thepage);
        }
        catch
        {
            MessageBox.Show(this,"Cannot open page " + thepage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning);
        }
    }


    private void OpenHome(object sender, EventArgs e)
    {
        string thepage = Program.HelpUrl;
        try
        {
            Process.Start(thepage);
        }
        catch
        {
            MessageBox.Show(this,"Cannot open page " + thepage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning);
        }
    }


  
    #endregion
}
