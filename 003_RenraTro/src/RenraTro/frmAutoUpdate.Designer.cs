namespace RenraTro
{
    partial class frmAutoUpdate
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.Panel plLogo;
        private System.Windows.Forms.Panel plVeiwConnectMsg;
        private System.Windows.Forms.Label lblTitleMsg;
        private System.Windows.Forms.ProgressBar progressBar;
        private System.Windows.Forms.Label lblMsg;
        private System.Windows.Forms.Button btnUpdate;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmAutoUpdate));
            this.plLogo = new System.Windows.Forms.Panel();
            this.plVeiwConnectMsg = new System.Windows.Forms.Panel();
            this.btnUpdate = new System.Windows.Forms.Button();
            this.lblTitleMsg = new System.Windows.Forms.Label();
            this.progressBar = new System.Windows.Forms.ProgressBar();
            this.lblMsg = new System.Windows.Forms.Label();
            this.plVeiwConnectMsg.SuspendLayout();
            this.SuspendLayout();
            // 
            // plLogo
            // 
            this.plLogo.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("plLogo.BackgroundImage")));
            this.plLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.plLogo.Location = new System.Drawing.Point(15, 24);
            this.plLogo.Name = "plLogo";
            this.plLogo.Size = new System.Drawing.Size(57, 52);
            this.plLogo.TabIndex = 8;
            // 
            // plVeiwConnectMsg
            // 
            this.plVeiwConnectMsg.Controls.Add(this.btnUpdate);
            this.plVeiwConnectMsg.Controls.Add(this.lblTitleMsg);
            this.plVeiwConnectMsg.Controls.Add(this.progressBar);
            this.plVeiwConnectMsg.Controls.Add(this.lblMsg);
            this.plVeiwConnectMsg.Location = new System.Drawing.Point(78, 1);
            this.plVeiwConnectMsg.Name = "plVeiwConnectMsg";
            this.plVeiwConnectMsg.Size = new System.Drawing.Size(316, 124);
            this.plVeiwConnectMsg.TabIndex = 10;
            // 
            // btnUpdate
            // 
            this.btnUpdate.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnUpdate.Location = new System.Drawing.Point(220, 68);
            this.btnUpdate.Name = "btnUpdate";
            this.btnUpdate.Size = new System.Drawing.Size(86, 27);
            this.btnUpdate.TabIndex = 5;
            this.btnUpdate.Text = "Update";
            this.btnUpdate.UseVisualStyleBackColor = true;
            this.btnUpdate.Click += new System.EventHandler(this.btnUpdate_Click);
            // 
            // lblTitleMsg
            // 
            this.lblTitleMsg.Font = new System.Drawing.Font("Verdana", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblTitleMsg.ForeColor = System.Drawing.Color.MediumBlue;
            this.lblTitleMsg.Location = new System.Drawing.Point(5, 5);
            this.lblTitleMsg.Name = "lblTitleMsg";
            this.lblTitleMsg.Size = new System.Drawing.Size(306, 29);
            this.lblTitleMsg.TabIndex = 10;
            this.lblTitleMsg.Text = "message";
            this.lblTitleMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // progressBar
            // 
            this.progressBar.Location = new System.Drawing.Point(6, 101);
            this.progressBar.Name = "progressBar";
            this.progressBar.Size = new System.Drawing.Size(300, 15);
            this.progressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee;
            this.progressBar.TabIndex = 9;
            // 
            // lblMsg
            // 
            this.lblMsg.Font = new System.Drawing.Font("Verdana", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblMsg.Location = new System.Drawing.Point(6, 35);
            this.lblMsg.Name = "lblMsg";
            this.lblMsg.Size = new System.Drawing.Size(300, 30);
            this.lblMsg.TabIndex = 6;
            this.lblMsg.Text = "message";
            this.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // frmAutoUpdate
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(399, 132);
            this.Controls.Add(this.plVeiwConnectMsg);
            this.Controls.Add(this.plLogo);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.Name = "frmAutoUpdate";
            this.Text = "Software Update";
            this.Load += new System.EventHandler(this.frmAutoUpdate_Load);
            this.plVeiwConnectMsg.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion
    }
}
