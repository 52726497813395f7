partial class MainForm
{
    private System.ComponentModel.IContainer components = null;
   
    /// <summary>
    /// Clean up any resources being used.
    /// </summary>
    protected override void Dispose(bool disposing)
    {
        if (disposing && (components != null))
            components.Dispose();

        base.Dispose(disposing);
    }

    #region Windows Form Designer generated code

    /// <summary>
    /// Required method for Designer support - do not modify
    /// the contents of this method with the code editor.
    /// </summary>
    private void InitializeComponent()
    {
        this.components = new System.ComponentModel.Container();
        this.statusStrip1 = new System.Windows.Forms.StatusStrip();
        this.menuStrip1 = new System.Windows.Forms.MenuStrip();
        this.fileToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
        this.exitToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
        this.actionsToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
        this.cleanUpLiteStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
        this.defragToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
        this.homepageToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
        this.downloadpageToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
        this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
        this.aboutToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
        this.toolbx = new GDRSolutions.Controls.Toolbox();
        this.panel = new System.Windows.Forms.Panel();
        this.menuStrip1.SuspendLayout();
        this.SuspendLayout();
        // 
        // statusStrip1
        // 
        this.statusStrip1.Location = new System.Drawing.Point(0, 482);
        this.statusStrip1.Name = "statusStrip1";
        this.statusStrip1.Size = new System.Drawing.Size(743, 22);
        this.statusStrip1.TabIndex = 0;
        this.statusStrip1.Text = "statusStrip1";
        // 
        // menuStrip1
        // 
        this.menuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
        this.fileToolStripMenuItem,
        this.actionsToolStripMenuItem});
        this.menuStrip1.Location = new System.Drawing.Point(0, 0);
        this.menuStrip1.Name = "menuStrip1";
        this.menuStrip1.Size = new System.Drawing.Size(743, 24);
        this.menuStrip1.TabIndex = 1;
        this.menuStrip1.Text = "menuStrip1";
        // 
        // fileToolStripMenuItem
        // 
        this.fileToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
        this.exitToolStripMenuItem});
        this.fileToolStripMenuItem.Name = "fileToolStripMenuItem";
        this.fileToolStripMenuItem.Size = new System.Drawing.Size(37, 20);
        this.fileToolStripMenuItem.Text = "File";
        // 
        // exitToolStripMenuItem
        // 
        this.exitToolStripMenuItem.Name = "exitToolStripMenuItem";
        this.exitToolStripMenuItem.Size = new System.Drawing.Size(92, 22);
        this.exitToolStripMenuItem.Text = "Exit";
        this.exitToolStripMenuItem.Click += new System.EventHandler(this.CloseProgram);
        // 
        // actionsToolStripMenuItem
        // 
        this.actionsToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
        this.cleanUpLiteStripMenuItem,
        this.defragToolStripMenuItem,
        this.homepageToolStripMenuItem,
        this.downloadpageToolStripMenuItem,
        this.toolStripSeparator1,
        this.aboutToolStripMenuItem});
        this.actionsToolStripMenuItem.Name = "actionsToolStripMenuItem";
        this.actionsToolStripMenuItem.Size = new System.Drawing.Size(44, 20);
        this.actionsToolStripMenuItem.Text = "Tools";
        // 
        // cleanUpLiteStripMenuItem
        // 
        this.cleanUpLiteStripMenuItem.Name = "cleanUpLiteStripMenuItem";
        this.cleanUpLiteStripMenuItem.Size = new System.Drawing.Size(181, 22);
        this.cleanUpLiteStripMenuItem.Text = "System Cleaner";
        this.cleanUpLiteStripMenuItem.Click += new System.EventHandler(this.OpenCleaner);
        // 
        // defragToolStripMenuItem
        // 
        this.defragToolStripMenuItem.Name = "defragToolStripMenuItem";
        this.defragToolStripMenuItem.Size = new System.Drawing.Size(181, 22);
        this.defragToolStripMenuItem.Text = "Boost it up!";
        this.defragToolStripMenuItem.Click += new System.EventHandler(this.aboutVTUS);
        // 
        // homepageToolStripMenuItem
        // 
        this.homepageToolStripMenuItem.Name = "homepageToolStripMenuItem";
        this.homepageToolStripMenuItem.Size = new System.Drawing.Size(181, 22);
        this.homepageToolStripMenuItem.Text = "Homepage";
        this.homepageToolStripMenuItem.Click += new System.EventHandler(this.OpenHome);
        // 
        // downloadpageToolStripMenuItem
        // 
        this.downloadpageToolStripMenuItem.Name = "downloadpageToolStripMenuItem";
        this.downloadpageToolStripMenuItem.Size = new System.Drawing.Size(181, 22);
        this.downloadpageToolStripMenuItem.Text = "Downloadpage";
        this.downloadpageToolStripMenuItem.Click += new System.EventHandler(this.OpenDownload);
        // 
        // toolStripSeparator1
        // 
        this.toolStripSeparator1.Name = "toolStripSeparator1";
        this.toolStripSeparator1.Size = new System.Drawing.Size(178, 6);
        // 
        // aboutToolStripMenuItem
        // 
        this.aboutToolStripMenuItem.Name = "aboutToolStripMenuItem";
        this.aboutToolStripMenuItem.Size = new System.Drawing.Size(181, 22);
        this.aboutToolStripMenuItem.Text = "About";
        this.aboutToolStripMenuItem.Click += new System.EventHandler(this.OpenOptions);
        // 
        // toolbx
        // 
        this.toolbx.AutoScroll = true;
        this.toolbx.AutoScrollMinSize = new System.Drawing.Size(120, 0);
        this.toolbx.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(225)))), ((int)(((byte)(225)))), ((int)(((byte)(225)))));
        this.toolbx.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
        this.toolbx.Dock = System.Windows.Forms.DockStyle.Left;
        this.toolbx.GroupColor = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(240)))), ((int)(((byte)(240)))));
        this.toolbx.ItemBorderColor = System.Drawing.SystemColors.HotTrack;
        this.toolbx.Location = new System.Drawing.Point(0, 24);
        this.toolbx.MouseOverColor = System.Drawing.SystemColors.GradientActiveCaption;
        this.toolbx.Name = "toolbx";
        this.toolbx.SelectedItemColor = System.Drawing.SystemColors.GradientInactiveCaption;
        this.toolbx.SelectedMouseOverColor = System.Drawing.SystemColors.ActiveCaption;
        this.toolbx.Size = new System.Drawing.Size(150, 458);
        this.toolbx.TabIndex = 3;
        this.toolbx.MouseClick += new System.Windows.Forms.MouseEventHandler(this.toolbx_MouseClick);
        // 
        // panel
        // 
        this.panel.Dock = System.Windows.Forms.DockStyle.Fill;
        this.panel.Location = new System.Drawing.Point(150, 24);
        this.panel.Name = "panel";
        this.panel.Size = new System.Drawing.Size(593, 458);
        this.panel.TabIndex = 4;
        // 
        // MainForm
        // 
        this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
        this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
        this.ClientSize = new System.Drawing.Size(743, 504);
        this.Controls.Add(this.panel);
        this.Controls.Add(this.toolbx);
        this.Controls.Add(this.statusStrip1);
        this.Controls.Add(this.menuStrip1);
        this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
        this.MaximizeBox = false;
        this.Name = "Main";
        this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
        this.Text = "Main";
        this.Load += new System.EventHandler(this.Main_Load);
        this.menuStrip1.ResumeLayout(false);
        this.menuStrip1.PerformLayout();
        this.ResumeLayout(false);
        this.PerformLayout();

    }

    #endregion

    private System.Windows.Forms.StatusStrip statusStrip1;
    private System.Windows.Forms.MenuStrip menuStrip1;
    private System.Windows.Forms.ToolStripMenuItem fileToolStripMenuItem;
    private System.Windows.Forms.ToolStripMenuItem actionsToolStripMenuItem;
    private System.Windows.Forms.ToolStripMenuItem exitToolStripMenuItem;
    private System.Windows.Forms.ToolStripMenuItem cleanUpLiteStripMenuItem;
    private System.Windows.Forms.ToolStripMenuItem defragToolStripMenuItem;
    private System.Windows.Forms.ToolStripSeparator toolStripSeparator1;
    private System.Windows.Forms.ToolStripMenuItem aboutToolStripMenuItem;
    private GDRSolutions.Controls.Toolbox toolbx;
    private System.Windows.Forms.Panel panel;
    private System.Windows.Forms.ToolStripMenuItem homepageToolStripMenuItem;

    private System.Windows.Forms.ToolStripMenuItem downloadpageToolStripMenuItem;
}
