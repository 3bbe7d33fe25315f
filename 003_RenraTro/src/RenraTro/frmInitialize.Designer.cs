namespace RenraTro
{
    partial class frmInitialize
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.Label lblInitialize;
        private System.Windows.Forms.ProgressBar pgbInitialize;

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
            this.lblInitialize = new System.Windows.Forms.Label();
            this.pgbInitialize = new System.Windows.Forms.ProgressBar();
            this.SuspendLayout();
            // 
            // lblInitialize
            // 
            this.lblInitialize.AutoSize = true;
            this.lblInitialize.Location = new System.Drawing.Point(16, 16);
            this.lblInitialize.Name = "lblInitialize";
            this.lblInitialize.Size = new System.Drawing.Size(215, 16);
            this.lblInitialize.TabIndex = 0;
            this.lblInitialize.Tag = "Initializing, please wait ...";
            this.lblInitialize.Text = "Initializing, please wait ...";
            // 
            // pgbInitialize
            // 
            this.pgbInitialize.Location = new System.Drawing.Point(16, 44);
            this.pgbInitialize.Maximum = 10;
            this.pgbInitialize.Name = "pgbInitialize";
            this.pgbInitialize.Size = new System.Drawing.Size(330, 22);
            this.pgbInitialize.TabIndex = 1;
            // 
            // frmInitialize
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(362, 82);
            this.ControlBox = false;
            this.Controls.Add(this.pgbInitialize);
            this.Controls.Add(this.lblInitialize);
            this.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Margin = new System.Windows.Forms.Padding(4);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmInitialize";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Tag = "Initialize";
            this.Text = "Initialize";
            this.Shown += new System.EventHandler(this.frmInitialize_Shown);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
}
