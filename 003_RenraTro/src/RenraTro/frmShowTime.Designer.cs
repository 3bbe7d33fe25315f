namespace RenraTro
{
    partial class frmShowTime
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.Label lblLine;
        private System.Windows.Forms.Label lblForm;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.CheckBox chkShowTime;
        private System.Windows.Forms.ImageList imlMain;
        private System.Windows.Forms.Button btnForm_Stamp;
        private ZAC.ZACFile zacFile;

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
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmShowTime));
            this.lblLine = new System.Windows.Forms.Label();
            this.lblForm = new System.Windows.Forms.Label();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.btnForm_Stamp = new System.Windows.Forms.Button();
            this.imlMain = new System.Windows.Forms.ImageList(this.components);
            this.chkShowTime = new System.Windows.Forms.CheckBox();
            this.groupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblLine
            // 
            this.lblLine.AutoSize = true;
            this.lblLine.Location = new System.Drawing.Point(160, 15);
            this.lblLine.Name = "lblLine";
            this.lblLine.Size = new System.Drawing.Size(45, 16);
            this.lblLine.TabIndex = 36;
            this.lblLine.Text = "Line :";
            // 
            // lblForm
            // 
            this.lblForm.AutoSize = true;
            this.lblForm.Location = new System.Drawing.Point(19, 15);
            this.lblForm.Name = "lblForm";
            this.lblForm.Size = new System.Drawing.Size(51, 16);
            this.lblForm.TabIndex = 35;
            this.lblForm.Text = "Form :";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.btnForm_Stamp);
            this.groupBox1.Controls.Add(this.chkShowTime);
            this.groupBox1.Location = new System.Drawing.Point(12, 40);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(283, 107);
            this.groupBox1.TabIndex = 37;
            this.groupBox1.TabStop = false;
            this.groupBox1.Tag = "Field Data";
            this.groupBox1.Text = "Field Data";
            // 
            // btnForm_Stamp
            // 
            this.btnForm_Stamp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnForm_Stamp.ImageKey = "Time.ico";
            this.btnForm_Stamp.ImageList = this.imlMain;
            this.btnForm_Stamp.Location = new System.Drawing.Point(50, 63);
            this.btnForm_Stamp.Name = "btnForm_Stamp";
            this.btnForm_Stamp.Size = new System.Drawing.Size(183, 30);
            this.btnForm_Stamp.TabIndex = 31;
            this.btnForm_Stamp.Tag = "Date && Time Format";
            this.btnForm_Stamp.Text = "Date && Time Format";
            this.btnForm_Stamp.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnForm_Stamp.UseVisualStyleBackColor = true;
            this.btnForm_Stamp.Click += new System.EventHandler(this.btnForm_Stamp_Click);
            // 
            // imlMain
            // 
            this.imlMain.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imlMain.ImageStream")));
            this.imlMain.TransparentColor = System.Drawing.Color.Transparent;
            this.imlMain.Images.SetKeyName(0, "Icon%2014.ico");
            this.imlMain.Images.SetKeyName(1, "barcode1.ico");
            this.imlMain.Images.SetKeyName(2, "images.ico");
            this.imlMain.Images.SetKeyName(3, "Time.ico");
            this.imlMain.Images.SetKeyName(4, "Screensaver Alt.ico");
            this.imlMain.Images.SetKeyName(5, "bin38.ico");
            this.imlMain.Images.SetKeyName(6, "bin62.ico");
            this.imlMain.Images.SetKeyName(7, "bin46.ico");
            this.imlMain.Images.SetKeyName(8, "Restricted.png");
            this.imlMain.Images.SetKeyName(9, "Icon%2001.ico");
            this.imlMain.Images.SetKeyName(10, "large_plus.ico");
            this.imlMain.Images.SetKeyName(11, "large_delete.ico");
            this.imlMain.Images.SetKeyName(12, "large_refresh.ico");
            this.imlMain.Images.SetKeyName(13, "write.ico");
            this.imlMain.Images.SetKeyName(14, "Task Manager.ico");
            this.imlMain.Images.SetKeyName(15, "MaxUp.bmp");
            this.imlMain.Images.SetKeyName(16, "MaxDown.bmp");
            this.imlMain.Images.SetKeyName(17, "Bug.ico");
            this.imlMain.Images.SetKeyName(18, "bin34.ico");
            this.imlMain.Images.SetKeyName(19, "bt.jpg");
            this.imlMain.Images.SetKeyName(20, "document_save_as.ico");
            this.imlMain.Images.SetKeyName(21, "setting_3.ico");
            this.imlMain.Images.SetKeyName(22, "Untitled - 3.ico");
            this.imlMain.Images.SetKeyName(23, "document_start_presentation.ico");
            this.imlMain.Images.SetKeyName(24, "configuration_CELLtings.ico");
            this.imlMain.Images.SetKeyName(25, "menu_editor.ico");
            this.imlMain.Images.SetKeyName(26, "ui_menu.ico");
            this.imlMain.Images.SetKeyName(27, "layout_add.png");
            this.imlMain.Images.SetKeyName(28, "database_refresh.ico");
            this.imlMain.Images.SetKeyName(29, "application_form.ico");
            this.imlMain.Images.SetKeyName(30, "form_input_radio.ico");
            this.imlMain.Images.SetKeyName(31, "default_document.ico");
            this.imlMain.Images.SetKeyName(32, "input_keyboard.ico");
            this.imlMain.Images.SetKeyName(33, "encrypted.ico");
            this.imlMain.Images.SetKeyName(34, "document_down_alt.ico");
            this.imlMain.Images.SetKeyName(35, "stock_id.ico");
            this.imlMain.Images.SetKeyName(36, "QR-Code1.ico");
            // 
            // chkShowTime
            // 
            this.chkShowTime.Location = new System.Drawing.Point(12, 29);
            this.chkShowTime.Name = "chkShowTime";
            this.chkShowTime.Size = new System.Drawing.Size(261, 27);
            this.chkShowTime.TabIndex = 0;
            this.chkShowTime.Tag = "Show time on display";
            this.chkShowTime.Text = "Show time on display";
            this.chkShowTime.UseVisualStyleBackColor = true;
            this.chkShowTime.CheckedChanged += new System.EventHandler(this.chkShowTime_CheckedChanged);
            // 
            // frmShowTime
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(308, 161);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.lblLine);
            this.Controls.Add(this.lblForm);
            this.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Margin = new System.Windows.Forms.Padding(4);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmShowTime";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Tag = "Properties";
            this.Text = "Properties";
            this.Load += new System.EventHandler(this.frmShowTime_Load);
            this.groupBox1.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
}
