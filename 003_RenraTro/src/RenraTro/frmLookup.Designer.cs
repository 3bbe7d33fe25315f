namespace RenraTro
{
    partial class frmLookup
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.Label lblForm;
        private System.Windows.Forms.Label lblLine;
        private System.Windows.Forms.GroupBox gbxLookup_FixData;
        private System.Windows.Forms.CheckBox chkLookup_FixData;
        private System.Windows.Forms.ComboBox cbxLookup_FixLength;
        private System.Windows.Forms.RadioButton rdoLookup_Left;
        private System.Windows.Forms.RadioButton rdoLookup_Right;
        private System.Windows.Forms.GroupBox gbxLookup_Value;
        private System.Windows.Forms.CheckBox chkLookup_InitValue;
        private System.Windows.Forms.TextBox txtLookup_InitValue;
        private System.Windows.Forms.CheckBox chkLookup_Prefix;
        private System.Windows.Forms.TextBox txtLookup_Prefix;
        private System.Windows.Forms.CheckBox chkLookup_Suffix;
        private System.Windows.Forms.TextBox txtLookup_Suffix;
        private System.Windows.Forms.CheckBox chkLookup_AutoEnter;
        private System.Windows.Forms.Button btnOK;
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
            this.lblForm = new System.Windows.Forms.Label();
            this.lblLine = new System.Windows.Forms.Label();
            this.gbxLookup_FixData = new System.Windows.Forms.GroupBox();
            this.chkLookup_FixData = new System.Windows.Forms.CheckBox();
            this.cbxLookup_FixLength = new System.Windows.Forms.ComboBox();
            this.rdoLookup_Left = new System.Windows.Forms.RadioButton();
            this.rdoLookup_Right = new System.Windows.Forms.RadioButton();
            this.gbxLookup_Value = new System.Windows.Forms.GroupBox();
            this.chkLookup_InitValue = new System.Windows.Forms.CheckBox();
            this.txtLookup_InitValue = new System.Windows.Forms.TextBox();
            this.chkLookup_Prefix = new System.Windows.Forms.CheckBox();
            this.txtLookup_Prefix = new System.Windows.Forms.TextBox();
            this.chkLookup_Suffix = new System.Windows.Forms.CheckBox();
            this.txtLookup_Suffix = new System.Windows.Forms.TextBox();
            this.chkLookup_AutoEnter = new System.Windows.Forms.CheckBox();
            this.btnOK = new System.Windows.Forms.Button();
            this.gbxLookup_FixData.SuspendLayout();
            this.gbxLookup_Value.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblForm
            // 
            this.lblForm.AutoSize = true;
            this.lblForm.Location = new System.Drawing.Point(16, 12);
            this.lblForm.Name = "lblForm";
            this.lblForm.Size = new System.Drawing.Size(60, 16);
            this.lblForm.TabIndex = 0;
            this.lblForm.Text = "Form :";
            // 
            // lblLine
            // 
            this.lblLine.AutoSize = true;
            this.lblLine.Location = new System.Drawing.Point(160, 12);
            this.lblLine.Name = "lblLine";
            this.lblLine.Size = new System.Drawing.Size(60, 16);
            this.lblLine.TabIndex = 1;
            this.lblLine.Text = "Item :";
            // 
            // gbxLookup_FixData
            // 
            this.gbxLookup_FixData.Controls.Add(this.chkLookup_FixData);
            this.gbxLookup_FixData.Controls.Add(this.cbxLookup_FixLength);
            this.gbxLookup_FixData.Controls.Add(this.rdoLookup_Left);
            this.gbxLookup_FixData.Controls.Add(this.rdoLookup_Right);
            this.gbxLookup_FixData.Location = new System.Drawing.Point(12, 38);
            this.gbxLookup_FixData.Name = "gbxLookup_FixData";
            this.gbxLookup_FixData.Size = new System.Drawing.Size(360, 88);
            this.gbxLookup_FixData.TabIndex = 2;
            this.gbxLookup_FixData.TabStop = false;
            this.gbxLookup_FixData.Tag = "Field Data";
            this.gbxLookup_FixData.Text = "Field Data";
            // 
            // chkLookup_FixData
            // 
            this.chkLookup_FixData.Location = new System.Drawing.Point(14, 26);
            this.chkLookup_FixData.Name = "chkLookup_FixData";
            this.chkLookup_FixData.Size = new System.Drawing.Size(150, 20);
            this.chkLookup_FixData.TabIndex = 0;
            this.chkLookup_FixData.Tag = "Fixed length";
            this.chkLookup_FixData.Text = "Fixed length";
            this.chkLookup_FixData.UseVisualStyleBackColor = true;
            this.chkLookup_FixData.CheckedChanged += new System.EventHandler(this.Lookup_Changed);
            // 
            // cbxLookup_FixLength
            // 
            this.cbxLookup_FixLength.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLookup_FixLength.FormattingEnabled = true;
            this.cbxLookup_FixLength.Location = new System.Drawing.Point(180, 24);
            this.cbxLookup_FixLength.Name = "cbxLookup_FixLength";
            this.cbxLookup_FixLength.Size = new System.Drawing.Size(80, 24);
            this.cbxLookup_FixLength.TabIndex = 1;
            this.cbxLookup_FixLength.SelectedIndexChanged += new System.EventHandler(this.Lookup_Changed);
            // 
            // rdoLookup_Left
            // 
            this.rdoLookup_Left.Location = new System.Drawing.Point(14, 56);
            this.rdoLookup_Left.Name = "rdoLookup_Left";
            this.rdoLookup_Left.Size = new System.Drawing.Size(150, 20);
            this.rdoLookup_Left.TabIndex = 2;
            this.rdoLookup_Left.Tag = "Align left";
            this.rdoLookup_Left.Text = "Align left";
            this.rdoLookup_Left.UseVisualStyleBackColor = true;
            this.rdoLookup_Left.CheckedChanged += new System.EventHandler(this.Lookup_Changed);
            // 
            // rdoLookup_Right
            // 
            this.rdoLookup_Right.Location = new System.Drawing.Point(180, 56);
            this.rdoLookup_Right.Name = "rdoLookup_Right";
            this.rdoLookup_Right.Size = new System.Drawing.Size(150, 20);
            this.rdoLookup_Right.TabIndex = 3;
            this.rdoLookup_Right.Tag = "Align right";
            this.rdoLookup_Right.Text = "Align right";
            this.rdoLookup_Right.UseVisualStyleBackColor = true;
            this.rdoLookup_Right.CheckedChanged += new System.EventHandler(this.Lookup_Changed);
            // 
            // gbxLookup_Value
            // 
            this.gbxLookup_Value.Controls.Add(this.chkLookup_InitValue);
            this.gbxLookup_Value.Controls.Add(this.txtLookup_InitValue);
            this.gbxLookup_Value.Controls.Add(this.chkLookup_Prefix);
            this.gbxLookup_Value.Controls.Add(this.txtLookup_Prefix);
            this.gbxLookup_Value.Controls.Add(this.chkLookup_Suffix);
            this.gbxLookup_Value.Controls.Add(this.txtLookup_Suffix);
            this.gbxLookup_Value.Location = new System.Drawing.Point(12, 134);
            this.gbxLookup_Value.Name = "gbxLookup_Value";
            this.gbxLookup_Value.Size = new System.Drawing.Size(360, 116);
            this.gbxLookup_Value.TabIndex = 3;
            this.gbxLookup_Value.TabStop = false;
            this.gbxLookup_Value.Tag = "Value";
            this.gbxLookup_Value.Text = "Value";
            // 
            // chkLookup_InitValue
            // 
            this.chkLookup_InitValue.Location = new System.Drawing.Point(14, 26);
            this.chkLookup_InitValue.Name = "chkLookup_InitValue";
            this.chkLookup_InitValue.Size = new System.Drawing.Size(150, 20);
            this.chkLookup_InitValue.TabIndex = 0;
            this.chkLookup_InitValue.Tag = "Initial value";
            this.chkLookup_InitValue.Text = "Initial value";
            this.chkLookup_InitValue.UseVisualStyleBackColor = true;
            this.chkLookup_InitValue.CheckedChanged += new System.EventHandler(this.Lookup_Changed);
            // 
            // txtLookup_InitValue
            // 
            this.txtLookup_InitValue.Location = new System.Drawing.Point(180, 24);
            this.txtLookup_InitValue.MaxLength = 10;
            this.txtLookup_InitValue.Name = "txtLookup_InitValue";
            this.txtLookup_InitValue.Size = new System.Drawing.Size(160, 23);
            this.txtLookup_InitValue.TabIndex = 1;
            this.txtLookup_InitValue.TextChanged += new System.EventHandler(this.Lookup_Changed);
            // 
            // chkLookup_Prefix
            // 
            this.chkLookup_Prefix.Location = new System.Drawing.Point(14, 56);
            this.chkLookup_Prefix.Name = "chkLookup_Prefix";
            this.chkLookup_Prefix.Size = new System.Drawing.Size(150, 20);
            this.chkLookup_Prefix.TabIndex = 2;
            this.chkLookup_Prefix.Tag = "Add prefix";
            this.chkLookup_Prefix.Text = "Add prefix";
            this.chkLookup_Prefix.UseVisualStyleBackColor = true;
            this.chkLookup_Prefix.CheckedChanged += new System.EventHandler(this.Lookup_Changed);
            // 
            // txtLookup_Prefix
            // 
            this.txtLookup_Prefix.Location = new System.Drawing.Point(180, 54);
            this.txtLookup_Prefix.MaxLength = 10;
            this.txtLookup_Prefix.Name = "txtLookup_Prefix";
            this.txtLookup_Prefix.Size = new System.Drawing.Size(160, 23);
            this.txtLookup_Prefix.TabIndex = 3;
            this.txtLookup_Prefix.TextChanged += new System.EventHandler(this.Lookup_Changed);
            // 
            // chkLookup_Suffix
            // 
            this.chkLookup_Suffix.Location = new System.Drawing.Point(14, 86);
            this.chkLookup_Suffix.Name = "chkLookup_Suffix";
            this.chkLookup_Suffix.Size = new System.Drawing.Size(150, 20);
            this.chkLookup_Suffix.TabIndex = 4;
            this.chkLookup_Suffix.Tag = "Add suffix";
            this.chkLookup_Suffix.Text = "Add suffix";
            this.chkLookup_Suffix.UseVisualStyleBackColor = true;
            this.chkLookup_Suffix.CheckedChanged += new System.EventHandler(this.Lookup_Changed);
            // 
            // txtLookup_Suffix
            // 
            this.txtLookup_Suffix.Location = new System.Drawing.Point(180, 84);
            this.txtLookup_Suffix.MaxLength = 10;
            this.txtLookup_Suffix.Name = "txtLookup_Suffix";
            this.txtLookup_Suffix.Size = new System.Drawing.Size(160, 23);
            this.txtLookup_Suffix.TabIndex = 5;
            this.txtLookup_Suffix.TextChanged += new System.EventHandler(this.Lookup_Changed);
            // 
            // chkLookup_AutoEnter
            // 
            this.chkLookup_AutoEnter.Location = new System.Drawing.Point(16, 258);
            this.chkLookup_AutoEnter.Name = "chkLookup_AutoEnter";
            this.chkLookup_AutoEnter.Size = new System.Drawing.Size(300, 20);
            this.chkLookup_AutoEnter.TabIndex = 4;
            this.chkLookup_AutoEnter.Tag = "Auto enter";
            this.chkLookup_AutoEnter.Text = "Auto enter";
            this.chkLookup_AutoEnter.UseVisualStyleBackColor = true;
            this.chkLookup_AutoEnter.CheckedChanged += new System.EventHandler(this.Lookup_Changed);
            // 
            // btnOK
            // 
            this.btnOK.Location = new System.Drawing.Point(292, 290);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(80, 28);
            this.btnOK.TabIndex = 5;
            this.btnOK.Tag = "OK";
            this.btnOK.Text = "OK";
            this.btnOK.UseVisualStyleBackColor = true;
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // frmLookup
            // 
            this.AcceptButton = this.btnOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(386, 332);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.chkLookup_AutoEnter);
            this.Controls.Add(this.gbxLookup_Value);
            this.Controls.Add(this.gbxLookup_FixData);
            this.Controls.Add(this.lblLine);
            this.Controls.Add(this.lblForm);
            this.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Margin = new System.Windows.Forms.Padding(4);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmLookup";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Tag = "Properties";
            this.Text = "Properties";
            this.Load += new System.EventHandler(this.frmLookup_Load);
            this.gbxLookup_FixData.ResumeLayout(false);
            this.gbxLookup_Value.ResumeLayout(false);
            this.gbxLookup_Value.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
}
