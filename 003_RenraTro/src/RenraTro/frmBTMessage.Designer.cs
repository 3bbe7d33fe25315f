namespace RenraTro
{
    partial class frmBTMessage
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        public System.Windows.Forms.Label lblMessage;
        public System.Windows.Forms.ProgressBar pbrCompare;
        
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
            this.lblMessage = new System.Windows.Forms.Label();
            this.pbrCompare = new System.Windows.Forms.ProgressBar();
            this.SuspendLayout();
            // 
            // lblMessage
            // 
            this.lblMessage.Font = new System.Drawing.Font("微軟正黑體", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(136)));
            this.lblMessage.Location = new System.Drawing.Point(3, 5);
            this.lblMessage.Name = "lblMessage";
            this.lblMessage.Size = new System.Drawing.Size(427, 25);
            this.lblMessage.TabIndex = 0;
            this.lblMessage.Text = "Plase Wait...";
            // 
            // pbrCompare
            // 
            this.pbrCompare.Location = new System.Drawing.Point(2, 34);
            this.pbrCompare.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.pbrCompare.Name = "pbrCompare";
            this.pbrCompare.Size = new System.Drawing.Size(426, 20);
            this.pbrCompare.Step = 1;
            this.pbrCompare.TabIndex = 45;
            // 
            // frmBTMessage
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(430, 60);
            this.Controls.Add(this.pbrCompare);
            this.Controls.Add(this.lblMessage);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmBTMessage";
            this.Text = "BT Connect Message";
            this.Load += new System.EventHandler(this.frmBTMessage_Load);
            this.ResumeLayout(false);
        }

        #endregion
    }
}
