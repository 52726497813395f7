using System;
using System.Windows.Forms;
using StartupManager.Properties;

public enum DialogChoice
{
    None,
    Exit
}

/// <summary>
/// Shown at load when the licence check fails: it says the copy isn't registered and offers Exit
/// and Continue. Choice is Exit when Exit is chosen, else None.
/// </summary>
public sealed class ExitConfirmDialog : Form
{
    public DialogChoice Choice = DialogChoice.None;

    public ExitConfirmDialog()
    {
        Label message = new Label();
        message.SetBounds(12, 12, 330, 40);
        message.Text = "This copy of " + AssemblyInfo.ProductName() + " is not registered.";
        Button exit = new Button();
        exit.SetBounds(186, 60, 75, 23);
        exit.Text = "Exit";
        exit.Click += delegate { Choice = DialogChoice.Exit; Close(); };
        Button proceed = new Button();
        proceed.SetBounds(267, 60, 75, 23);
        proceed.Text = "Continue";
        proceed.Click += delegate { Close(); };
        Controls.AddRange(new Control[] { message, exit, proceed });
        ClientSize = new System.Drawing.Size(354, 95);
        FormBorderStyle = FormBorderStyle.FixedDialog;
        MaximizeBox = false;
        MinimizeBox = false;
        StartPosition = FormStartPosition.CenterParent;
        Text = AssemblyInfo.ProductName();
        Icon = IconProvider.ProgramIcon();
    }
}
