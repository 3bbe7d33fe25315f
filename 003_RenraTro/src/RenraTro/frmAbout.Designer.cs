namespace RenraTro
{
    partial class frmAbout
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.Label lblProduct;
        private System.Windows.Forms.Label lblCompany;
        private System.Windows.Forms.Label lblContact;
        private System.Windows.Forms.Label lblMail_Title;
        private System.Windows.Forms.Label lblMail;
        private System.Windows.Forms.Label lblWebsite_Title;
        private System.Windows.Forms.Label lblWebsite;
        private System.Windows.Forms.Label lblCopyright;
        private System.Windows.Forms.Button btnOK;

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
            this.lblProduct = new System.Windows.Forms.Label();
            this.lblCompany = new System.Windows.Forms.Label();
            this.lblContact = new System.Windows.Forms.Label();
            this.lblMail_Title = new System.Windows.Forms.Label();
            this.lblMail = new System.Windows.Forms.Label();
            this.lblWebsite_Title = new System.Windows.Forms.Label();
            this.lblWebsite = new System.Windows.Forms.Label();
            this.lblCopyright = new System.Windows.Forms.Label();
            this.btnOK = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // lblProduct
            // 
            this.lblProduct.Font = new System.Drawing.Font("Verdana", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblProduct.Location = new System.Drawing.Point(16, 14);
            this.lblProduct.Name = "lblProduct";
            this.lblProduct.Size = new System.Drawing.Size(380, 24);
            this.lblProduct.TabIndex = 0;
            this.lblProduct.Text = "RenraTro";
            // 
            // lblCompany
            // 
            this.lblCompany.Location = new System.Drawing.Point(16, 48);
            this.lblCompany.Name = "lblCompany";
            this.lblCompany.Size = new System.Drawing.Size(380, 36);
            this.lblCompany.TabIndex = 1;
            // 
            // lblContact
            // 
            this.lblContact.Location = new System.Drawing.Point(16, 88);
            this.lblContact.Name = "lblContact";
            this.lblContact.Size = new System.Drawing.Size(380, 52);
            this.lblContact.TabIndex = 2;
            // 
            // lblMail_Title
            // 
            this.lblMail_Title.AutoSize = true;
            this.lblMail_Title.Location = new System.Drawing.Point(16, 146);
            this.lblMail_Title.Name = "lblMail_Title";
            this.lblMail_Title.Size = new System.Drawing.Size(60, 16);
            this.lblMail_Title.TabIndex = 3;
            this.lblMail_Title.Tag = "E-mail :";
            this.lblMail_Title.Text = "E-mail :";
            // 
            // lblMail
            // 
            this.lblMail.Location = new System.Drawing.Point(110, 146);
            this.lblMail.Name = "lblMail";
            this.lblMail.Size = new System.Drawing.Size(286, 18);
            this.lblMail.TabIndex = 4;
            // 
            // lblWebsite_Title
            // 
            this.lblWebsite_Title.AutoSize = true;
            this.lblWebsite_Title.Location = new System.Drawing.Point(16, 170);
            this.lblWebsite_Title.Name = "lblWebsite_Title";
            this.lblWebsite_Title.Size = new System.Drawing.Size(72, 16);
            this.lblWebsite_Title.TabIndex = 5;
            this.lblWebsite_Title.Tag = "Website :";
            this.lblWebsite_Title.Text = "Website :";
            // 
            // lblWebsite
            // 
            this.lblWebsite.Location = new System.Drawing.Point(110, 170);
            this.lblWebsite.Name = "lblWebsite";
            this.lblWebsite.Size = new System.Drawing.Size(286, 18);
            this.lblWebsite.TabIndex = 6;
            // 
            // lblCopyright
            // 
            this.lblCopyright.Location = new System.Drawing.Point(16, 198);
            this.lblCopyright.Name = "lblCopyright";
            this.lblCopyright.Size = new System.Drawing.Size(380, 36);
            this.lblCopyright.TabIndex = 7;
            // 
            // btnOK
            // 
            this.btnOK.Location = new System.Drawing.Point(316, 242);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(80, 28);
            this.btnOK.TabIndex = 8;
            this.btnOK.Tag = "OK";
            this.btnOK.Text = "OK";
            this.btnOK.UseVisualStyleBackColor = true;
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // frmAbout
            // 
            this.AcceptButton = this.btnOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(412, 282);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.lblCopyright);
            this.Controls.Add(this.lblWebsite);
            this.Controls.Add(this.lblWebsite_Title);
            this.Controls.Add(this.lblMail);
            this.Controls.Add(this.lblMail_Title);
            this.Controls.Add(this.lblContact);
            this.Controls.Add(this.lblCompany);
            this.Controls.Add(this.lblProduct);
            this.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Margin = new System.Windows.Forms.Padding(4);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmAbout";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Tag = "About";
            this.Text = "About";
            this.Load += new System.EventHandler(this.frmAbout_Load);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
}
