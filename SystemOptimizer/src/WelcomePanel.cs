/*
 * Fills the suite's content panel with a single label in the control's font family at 11 points,
 * padded 20 pixels. MainForm docks it into its panel at start.
 */
using System.Drawing;
using System.Windows.Forms;

/// <summary>
/// What the suite's panel shows at start.
/// </summary>
public sealed class WelcomePanel : UserControl
{
    public WelcomePanel()
    {
        Label welcome = new Label();
        welcome.Dock = DockStyle.Fill;
        welcome.Padding = new Padding(20);
        welcome.Font = new Font(Font.FontFamily, 11F);
        // This list is kept in step with SetupToolBox by hand: a group or page added there is not
        // shown here until this text is changed.
        welcome.Text = "Welcome. Choose a page in the toolbox on the left:\n\n"
            + "System Optimization: System Tools, Boosts, Tuneups, Tricks, Services and Monitoring.\n"
            + "Information: Global Info and User Info.\n"
            + "Tools: Uninstaller.";
        Controls.Add(welcome);
    }
}
