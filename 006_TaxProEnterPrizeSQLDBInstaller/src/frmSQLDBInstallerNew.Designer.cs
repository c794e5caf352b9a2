namespace TaxProEnterPrizeSQLDBInstaller
{
    partial class frmSQLDBInstallerNew
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmSQLDBInstallerNew));
            this.grpProgressPanel = new System.Windows.Forms.GroupBox();
            this.lblPercentage = new System.Windows.Forms.Label();
            this.lblProgressText = new System.Windows.Forms.Label();
            this.progressBar1 = new System.Windows.Forms.ProgressBar();
            this.bgInstaller = new System.ComponentModel.BackgroundWorker();
            this.txtConsole = new System.Windows.Forms.RichTextBox();
            this.panel1 = new System.Windows.Forms.Panel();
            this.btnClose = new System.Windows.Forms.Button();
            this.timer1 = new System.Windows.Forms.Timer(this.components);
            this.grpClientInstallation = new System.Windows.Forms.GroupBox();
            this.lblStatus = new System.Windows.Forms.Label();
            this.txtSQLPassword = new System.Windows.Forms.TextBox();
            this.txtSQLUserName = new System.Windows.Forms.TextBox();
            this.cboInstanceList = new System.Windows.Forms.ComboBox();
            this.btnTestConnectionAndOpenSoftware = new System.Windows.Forms.Button();
            this.label3 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.grpProgressPanel.SuspendLayout();
            this.panel1.SuspendLayout();
            this.grpClientInstallation.SuspendLayout();
            this.SuspendLayout();
            // 
            // grpProgressPanel
            // 
            this.grpProgressPanel.BackColor = System.Drawing.Color.Transparent;
            this.grpProgressPanel.Controls.Add(this.lblPercentage);
            this.grpProgressPanel.Controls.Add(this.lblProgressText);
            this.grpProgressPanel.Controls.Add(this.progressBar1);
            this.grpProgressPanel.Dock = System.Windows.Forms.DockStyle.Top;
            this.grpProgressPanel.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.grpProgressPanel.Location = new System.Drawing.Point(0, 0);
            this.grpProgressPanel.Name = "grpProgressPanel";
            this.grpProgressPanel.Size = new System.Drawing.Size(808, 73);
            this.grpProgressPanel.TabIndex = 6;
            this.grpProgressPanel.TabStop = false;
            // 
            // lblPercentage
            // 
            this.lblPercentage.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.lblPercentage.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblPercentage.ForeColor = System.Drawing.Color.Blue;
            this.lblPercentage.Location = new System.Drawing.Point(3, 48);
            this.lblPercentage.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblPercentage.Name = "lblPercentage";
            this.lblPercentage.Size = new System.Drawing.Size(802, 22);
            this.lblPercentage.TabIndex = 4;
            this.lblPercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblProgressText
            // 
            this.lblProgressText.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblProgressText.ForeColor = System.Drawing.Color.Blue;
            this.lblProgressText.Location = new System.Drawing.Point(5, 8);
            this.lblProgressText.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblProgressText.Name = "lblProgressText";
            this.lblProgressText.Size = new System.Drawing.Size(800, 18);
            this.lblProgressText.TabIndex = 3;
            // 
            // progressBar1
            // 
            this.progressBar1.Location = new System.Drawing.Point(5, 28);
            this.progressBar1.Name = "progressBar1";
            this.progressBar1.Size = new System.Drawing.Size(802, 19);
            this.progressBar1.TabIndex = 0;
            // 
            // bgInstaller
            // 
            this.bgInstaller.WorkerReportsProgress = true;
            this.bgInstaller.DoWork += new System.ComponentModel.DoWorkEventHandler(this.bgInstaller_DoWork);
            this.bgInstaller.ProgressChanged += new System.ComponentModel.ProgressChangedEventHandler(this.bgInstaller_ProgressChanged);
            this.bgInstaller.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.bgInstaller_RunWorkerCompleted);
            // 
            // txtConsole
            // 
            this.txtConsole.Dock = System.Windows.Forms.DockStyle.Fill;
            this.txtConsole.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtConsole.ForeColor = System.Drawing.Color.DarkBlue;
            this.txtConsole.Location = new System.Drawing.Point(0, 0);
            this.txtConsole.Name = "txtConsole";
            this.txtConsole.ReadOnly = true;
            this.txtConsole.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical;
            this.txtConsole.Size = new System.Drawing.Size(807, 266);
            this.txtConsole.TabIndex = 7;
            this.txtConsole.Text = "";
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.txtConsole);
            this.panel1.Location = new System.Drawing.Point(0, 77);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(807, 266);
            this.panel1.TabIndex = 8;
            // 
            // btnClose
            // 
            this.btnClose.Location = new System.Drawing.Point(360, 350);
            this.btnClose.Name = "btnClose";
            this.btnClose.Size = new System.Drawing.Size(102, 23);
            this.btnClose.TabIndex = 9;
            this.btnClose.Text = "&Close";
            this.btnClose.UseVisualStyleBackColor = true;
            this.btnClose.Click += new System.EventHandler(this.btnClose_Click);
            // 
            // timer1
            // 
            this.timer1.Interval = 7000;
            this.timer1.Tick += new System.EventHandler(this.timer1_Tick);
            // 
            // grpClientInstallation
            // 
            this.grpClientInstallation.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("grpClientInstallation.BackgroundImage")));
            this.grpClientInstallation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.grpClientInstallation.Controls.Add(this.lblStatus);
            this.grpClientInstallation.Controls.Add(this.txtSQLPassword);
            this.grpClientInstallation.Controls.Add(this.txtSQLUserName);
            this.grpClientInstallation.Controls.Add(this.cboInstanceList);
            this.grpClientInstallation.Controls.Add(this.btnTestConnectionAndOpenSoftware);
            this.grpClientInstallation.Controls.Add(this.label3);
            this.grpClientInstallation.Controls.Add(this.label2);
            this.grpClientInstallation.Controls.Add(this.label1);
            this.grpClientInstallation.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.grpClientInstallation.Location = new System.Drawing.Point(0, 0);
            this.grpClientInstallation.Name = "grpClientInstallation";
            this.grpClientInstallation.Size = new System.Drawing.Size(808, 343);
            this.grpClientInstallation.TabIndex = 10;
            this.grpClientInstallation.TabStop = false;
            this.grpClientInstallation.Text = "For Client Installation";
            this.grpClientInstallation.Visible = false;
            // 
            // lblStatus
            // 
            this.lblStatus.BackColor = System.Drawing.Color.Transparent;
            this.lblStatus.ForeColor = System.Drawing.Color.Blue;
            this.lblStatus.Location = new System.Drawing.Point(8, 157);
            this.lblStatus.Name = "lblStatus";
            this.lblStatus.Size = new System.Drawing.Size(794, 32);
            this.lblStatus.TabIndex = 7;
            // 
            // txtSQLPassword
            // 
            this.txtSQLPassword.Location = new System.Drawing.Point(284, 78);
            this.txtSQLPassword.Name = "txtSQLPassword";
            this.txtSQLPassword.PasswordChar = '*';
            this.txtSQLPassword.Size = new System.Drawing.Size(274, 21);
            this.txtSQLPassword.TabIndex = 6;
            // 
            // txtSQLUserName
            // 
            this.txtSQLUserName.Location = new System.Drawing.Point(284, 52);
            this.txtSQLUserName.Name = "txtSQLUserName";
            this.txtSQLUserName.Size = new System.Drawing.Size(274, 21);
            this.txtSQLUserName.TabIndex = 5;
            this.txtSQLUserName.Text = "sa";
            // 
            // cboInstanceList
            // 
            this.cboInstanceList.FormattingEnabled = true;
            this.cboInstanceList.Location = new System.Drawing.Point(284, 24);
            this.cboInstanceList.Name = "cboInstanceList";
            this.cboInstanceList.Size = new System.Drawing.Size(276, 23);
            this.cboInstanceList.TabIndex = 4;
            // 
            // btnTestConnectionAndOpenSoftware
            // 
            this.btnTestConnectionAndOpenSoftware.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnTestConnectionAndOpenSoftware.Location = new System.Drawing.Point(284, 110);
            this.btnTestConnectionAndOpenSoftware.Name = "btnTestConnectionAndOpenSoftware";
            this.btnTestConnectionAndOpenSoftware.Size = new System.Drawing.Size(276, 30);
            this.btnTestConnectionAndOpenSoftware.TabIndex = 3;
            this.btnTestConnectionAndOpenSoftware.Text = "Test Connection and Open Software";
            this.btnTestConnectionAndOpenSoftware.UseVisualStyleBackColor = true;
            this.btnTestConnectionAndOpenSoftware.Click += new System.EventHandler(this.btnTestConnectionAndOpenSoftware_Click);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.Location = new System.Drawing.Point(6, 80);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(91, 16);
            this.label3.TabIndex = 2;
            this.label3.Text = "Sql Password";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.Location = new System.Drawing.Point(6, 54);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(100, 16);
            this.label2.TabIndex = 1;
            this.label2.Text = "Sql User Name";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(6, 27);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(245, 16);
            this.label1.TabIndex = 0;
            this.label1.Text = "Select Server Database Instance Name";
            // 
            // frmSQLDBInstallerNew
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("$this.BackgroundImage")));
            this.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.ClientSize = new System.Drawing.Size(808, 378);
            this.ControlBox = false;
            this.Controls.Add(this.grpClientInstallation);
            this.Controls.Add(this.btnClose);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.grpProgressPanel);
            this.DoubleBuffered = true;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "frmSQLDBInstallerNew";
            this.Text = "TaxPro TDS SQL DB Installer";
            this.Load += new System.EventHandler(this.frmSQLDBInstallerNew_Load);
            this.grpProgressPanel.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.grpClientInstallation.ResumeLayout(false);
            this.grpClientInstallation.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.GroupBox grpProgressPanel;
        private System.Windows.Forms.Label lblProgressText;
        private System.Windows.Forms.ProgressBar progressBar1;
        private System.ComponentModel.BackgroundWorker bgInstaller;
        private System.Windows.Forms.RichTextBox txtConsole;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.Button btnClose;
        private System.Windows.Forms.Timer timer1;
        private System.Windows.Forms.Label lblPercentage;
        private System.Windows.Forms.GroupBox grpClientInstallation;
        private System.Windows.Forms.TextBox txtSQLPassword;
        private System.Windows.Forms.TextBox txtSQLUserName;
        private System.Windows.Forms.ComboBox cboInstanceList;
        private System.Windows.Forms.Button btnTestConnectionAndOpenSoftware;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label lblStatus;
    }
}
