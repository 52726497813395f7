/*
 * Runs the suite as a user would, through xUnit. Start shows MainForm and answers the
 * not-registered dialog with the named button. ClickItem works out the row an item sits in and
 * raises the toolbox's mouse press and click there. The tests check the window's contents, the
 * warning for a page that cannot be started, a page script that does start, and the menu items'
 * dialogs, addresses and exit.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using GDRSolutions.Controls;
using StartupManager.Properties;
using Xunit;

public class SuiteTest
{
    // Shows the suite; the not-registered dialog that opens first gets the button named.
    static MainForm Start(string choice, out List<Form> opened)
    {
        MainForm suite = new MainForm();
        opened = Ui.WithWindows(() => suite.Show(), w =>
        {
            // Only the not-registered dialog gets an answer. The button whose text equals choice
            // is clicked, and First throws if none matches, so choice must be "Exit" or
            // "Continue".
            if (w is ExitConfirmDialog) w.Controls.OfType<Button>().First(b => b.Text == choice).PerformClick();
        });
        Ui.Pump(200);
        return suite;
    }

    // Clicks the toolbox where the item stands: a mouse press, then the click the form handles.
    static List<Form> ClickItem(MainForm suite, string caption)
    {
        Toolbox toolbox = Ui.Field<Toolbox>(suite, "toolbx");
        // Counts one row per group caption and one per item before the target, which assumes every
        // group is expanded. For "Services": caption 1, then System Tools, Boosts, Tuneups and
        // Tricks bring row to 5, so y = 5*24+12 = 132, inside the sixth 24-pixel row, 120 to 144.
        int row = 0;
        foreach (ToolboxGroup g in toolbox.Groups.Values)
        {
            row++;
            foreach (ToolboxItem i in g.Items)
            {
                if (i.Caption == caption) break;
                row++;
            }
            // The inner break only leaves the item loop, so this check stops the group loop once
            // the caption has been found.
            if (g.Items.Any(i => i.Caption == caption)) break;
        }
        // Adding 12 aims at the middle of a 24-pixel row, clear of its edges.
        MouseEventArgs e = new MouseEventArgs(MouseButtons.Left, 1, 20, row * 24 + 12, 0);
        return Ui.Answering(() =>
        {
            Ui.Invoke(toolbox, "OnMouseDown", e);
            Ui.Invoke(toolbox, "OnMouseClick", e);
        });
    }

    [Fact]
    public void SuiteStartsBehindTheNotRegisteredDialogWithItsToolboxAndWelcome()
    {
        List<Form> opened;
        MainForm suite = Start("Continue", out opened);
        // Exactly one not-registered dialog shows that the licence check failed once while the
        // suite loaded.
        Assert.Single(opened.OfType<ExitConfirmDialog>());
        Assert.True(suite.Visible);
        Assert.Equal(AssemblyInfo.ProductName(), suite.Text);
        Assert.NotNull(suite.Icon);
        Toolbox toolbox = Ui.Field<Toolbox>(suite, "toolbx");
        // The keys are compared in order, so this relies on the dictionary listing the groups in
        // the order SetupToolBox added them.
        Assert.Equal(new[] { "System Optimization", "Information", "Tools" }, toolbox.Groups.Keys);
        // 6 + 2 + 1 items over the three groups.
        Assert.Equal(9, toolbox.Groups.Values.Sum(g => g.Items.Count));
        Assert.IsType<WelcomePanel>(Ui.Field<Panel>(suite, "panel").Controls[0]);
        suite.Close();
    }

    [Fact]
    public void ExitInTheNotRegisteredDialogEndsTheProgram()
    {
        List<Form> opened;
        MainForm suite = Start("Exit", out opened);
        Assert.Equal(DialogChoice.Exit, opened.OfType<ExitConfirmDialog>().Single().Choice);
        // Application.Exit from Load closes the suite, so it is no longer visible.
        Assert.False(suite.Visible);
    }

    [Fact]
    public void PagesThatAreNotBesideTheSuiteShowTheWarning()
    {
        List<Form> opened;
        MainForm suite = Start("Continue", out opened);
        foreach (string caption in new[] { "System Tools", "Uninstaller" })
        {
            Form box = ClickItem(suite, caption).Single();
            Assert.StartsWith("Error running this page: ", Ui.Message(box));
            // The mouse press has to set SelectedItem before the click, because the form reads it
            // to choose the page.
            Assert.Equal(caption, Ui.Field<Toolbox>(suite, "toolbx").SelectedItem.Caption);
        }
        Assert.StartsWith("Error running this page: ", Ui.Message(Ui.Answering(() => Ui.Field<ToolStripMenuItem>(suite, "cleanUpLiteStripMenuItem").PerformClick()).Single()));
        suite.Close();
    }

    static string Run(string command, string arguments)
    {
        ProcessStartInfo info = new ProcessStartInfo(command, arguments) { UseShellExecute = false, RedirectStandardOutput = true };
        using (Process p = Process.Start(info))
        {
            string output = p.StandardOutput.ReadToEnd();
            p.WaitForExit();
            return output.Trim();
        }
    }

    [Fact]
    public void ServicesPageStartsTheServicesWindow()
    {
        // The suite starts StartupPath\services: here StartupPath is the test runner's, so a page
        // there hands on to the services command that the build puts beside the suite.
        string services = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(typeof(SuiteTest).Assembly.Location), "../../../../../bin/services"));
        string page = Path.Combine(Application.StartupPath, "services");
        // The script execs the built services program, so the started process's command line
        // contains its path.
        File.WriteAllText(page, "#!/bin/sh\nexec " + services + "\n");
        Run("chmod", "+x " + page);
        List<Form> opened;
        MainForm suite = Start("Continue", out opened);
        try
        {
            // Expects no window from the click: OpenControlP opens a warning box only when
            // starting the page throws.
            Assert.Empty(ClickItem(suite, "Services"));
            string started = "";
            // Polls pgrep up to 50 times. started holds its trimmed output, which stays empty
            // until a matching process shows up.
            for (int wait = 0; wait < 50 && started == ""; wait++)
            {
                Ui.Pump(100);
                started = Run("pgrep", "-f " + services + ".exe");
            }
            Assert.NotEqual("", started);
        }
        finally
        {
            // Runs even when an assertion fails, so the started process and the page script are
            // not left behind for later runs.
            Run("pkill", "-f " + services + ".exe");
            File.Delete(page);
            suite.Close();
        }
    }

    [Fact]
    public void ToolsMenuOpensPagesAboutAndOptionsAndFileExitCloses()
    {
        List<Form> opened;
        MainForm suite = Start("Continue", out opened);
        foreach (var item in new[] { Tuple.Create("homepageToolStripMenuItem", "HelpUrl"), Tuple.Create("downloadpageToolStripMenuItem", "ForumUrl") })
        {
            // Process.Start takes the address; where no browser opens it, the suite says so.
            foreach (Form box in Ui.Answering(() => Ui.Field<ToolStripMenuItem>(suite, item.Item1).PerformClick()))
                Assert.Equal("Cannot open page " + typeof(MainForm).Assembly.GetType("Program").GetField(item.Item2).GetValue(null), Ui.Message(box));
        }
        Assert.IsType<AboutForm>(Ui.Answering(() => Ui.Field<ToolStripMenuItem>(suite, "defragToolStripMenuItem").PerformClick()).Single());
        Assert.IsType<OptionsForm>(Ui.Answering(() => Ui.Field<ToolStripMenuItem>(suite, "aboutToolStripMenuItem").PerformClick()).Single());
        Ui.Field<ToolStripMenuItem>(suite, "exitToolStripMenuItem").PerformClick();
        // A form shown with Show is disposed when it closes, so IsDisposed confirms that the Exit
        // item closed the suite.
        Assert.True(suite.IsDisposed);
    }
}
