namespace RenraTro
{
    partial class frmMore
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.Label lblForm;
        private System.Windows.Forms.Label lblLine;
        private System.Windows.Forms.GroupBox gbxMore_FixData;
        private System.Windows.Forms.CheckBox chkMore_FixData;
        private System.Windows.Forms.ComboBox cbxMore_FixLength;
        private System.Windows.Forms.RadioButton rdoMore_Left;
        private System.Windows.Forms.RadioButton rdoMore_Right;
        private System.Windows.Forms.GroupBox gbxMore_Value;
        private System.Windows.Forms.CheckBox chkMore_InitValue;
        private System.Windows.Forms.TextBox txtMore_InitValue;
        private System.Windows.Forms.CheckBox chkMore_Prefix;
        private System.Windows.Forms.TextBox txtMore_Prefix;
        private System.Windows.Forms.CheckBox chkMore_Suffix;
        private System.Windows.Forms.TextBox txtMore_Suffix;
        private System.Windows.Forms.GroupBox gbxMore_Input;
        private System.Windows.Forms.CheckBox chkMore_InputMask;
        private System.Windows.Forms.CheckBox chkMore_Partial;
        private System.Windows.Forms.Label lblMore_StartPosition;
        private System.Windows.Forms.ComboBox cbxMore_StartPosition;
        private System.Windows.Forms.Label lblMore_MaxLength;
        private System.Windows.Forms.ComboBox cbxMore_MaxLength;
        private System.Windows.Forms.CheckBox chkMore_Leading;
        private System.Windows.Forms.TextBox txtMore_Leading;
        private System.Windows.Forms.CheckBox chkMore_CheckDigit;
        private System.Windows.Forms.CheckBox chkMore_AutoEnter;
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
            this.gbxMore_FixData = new System.Windows.Forms.GroupBox();
            this.chkMore_FixData = new System.Windows.Forms.CheckBox();
            this.cbxMore_FixLength = new System.Windows.Forms.ComboBox();
            this.rdoMore_Left = new System.Windows.Forms.RadioButton();
            this.rdoMore_Right = new System.Windows.Forms.RadioButton();
            this.gbxMore_Value = new System.Windows.Forms.GroupBox();
            this.chkMore_InitValue = new System.Windows.Forms.CheckBox();
            this.txtMore_InitValue = new System.Windows.Forms.TextBox();
            this.chkMore_Prefix = new System.Windows.Forms.CheckBox();
            this.txtMore_Prefix = new System.Windows.Forms.TextBox();
            this.chkMore_Suffix = new System.Windows.Forms.CheckBox();
            this.txtMore_Suffix = new System.Windows.Forms.TextBox();
            this.gbxMore_Input = new System.Windows.Forms.GroupBox();
            this.chkMore_InputMask = new System.Windows.Forms.CheckBox();
            this.chkMore_Partial = new System.Windows.Forms.CheckBox();
            this.lblMore_StartPosition = new System.Windows.Forms.Label();
            this.cbxMore_StartPosition = new System.Windows.Forms.ComboBox();
            this.lblMore_MaxLength = new System.Windows.Forms.Label();
            this.cbxMore_MaxLength = new System.Windows.Forms.ComboBox();
            this.chkMore_Leading = new System.Windows.Forms.CheckBox();
            this.txtMore_Leading = new System.Windows.Forms.TextBox();
            this.chkMore_CheckDigit = new System.Windows.Forms.CheckBox();
            this.chkMore_AutoEnter = new System.Windows.Forms.CheckBox();
            this.btnOK = new System.Windows.Forms.Button();
            this.gbxMore_FixData.SuspendLayout();
            this.gbxMore_Value.SuspendLayout();
            this.gbxMore_Input.SuspendLayout();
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
            // gbxMore_FixData
            // 
            this.gbxMore_FixData.Controls.Add(this.chkMore_FixData);
            this.gbxMore_FixData.Controls.Add(this.cbxMore_FixLength);
            this.gbxMore_FixData.Controls.Add(this.rdoMore_Left);
            this.gbxMore_FixData.Controls.Add(this.rdoMore_Right);
            this.gbxMore_FixData.Location = new System.Drawing.Point(12, 38);
            this.gbxMore_FixData.Name = "gbxMore_FixData";
            this.gbxMore_FixData.Size = new System.Drawing.Size(360, 88);
            this.gbxMore_FixData.TabIndex = 2;
            this.gbxMore_FixData.TabStop = false;
            this.gbxMore_FixData.Tag = "Field Data";
            this.gbxMore_FixData.Text = "Field Data";
            // 
            // chkMore_FixData
            // 
            this.chkMore_FixData.Location = new System.Drawing.Point(14, 26);
            this.chkMore_FixData.Name = "chkMore_FixData";
            this.chkMore_FixData.Size = new System.Drawing.Size(150, 20);
            this.chkMore_FixData.TabIndex = 0;
            this.chkMore_FixData.Tag = "Fixed length";
            this.chkMore_FixData.Text = "Fixed length";
            this.chkMore_FixData.UseVisualStyleBackColor = true;
            this.chkMore_FixData.CheckedChanged += new System.EventHandler(this.More_Changed);
            // 
            // cbxMore_FixLength
            // 
            this.cbxMore_FixLength.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxMore_FixLength.FormattingEnabled = true;
            this.cbxMore_FixLength.Location = new System.Drawing.Point(180, 24);
            this.cbxMore_FixLength.Name = "cbxMore_FixLength";
            this.cbxMore_FixLength.Size = new System.Drawing.Size(80, 24);
            this.cbxMore_FixLength.TabIndex = 1;
            this.cbxMore_FixLength.SelectedIndexChanged += new System.EventHandler(this.More_Changed);
            // 
            // rdoMore_Left
            // 
            this.rdoMore_Left.Location = new System.Drawing.Point(14, 56);
            this.rdoMore_Left.Name = "rdoMore_Left";
            this.rdoMore_Left.Size = new System.Drawing.Size(150, 20);
            this.rdoMore_Left.TabIndex = 2;
            this.rdoMore_Left.Tag = "Align left";
            this.rdoMore_Left.Text = "Align left";
            this.rdoMore_Left.UseVisualStyleBackColor = true;
            this.rdoMore_Left.CheckedChanged += new System.EventHandler(this.More_Changed);
            // 
            // rdoMore_Right
            // 
            this.rdoMore_Right.Location = new System.Drawing.Point(180, 56);
            this.rdoMore_Right.Name = "rdoMore_Right";
            this.rdoMore_Right.Size = new System.Drawing.Size(150, 20);
            this.rdoMore_Right.TabIndex = 3;
            this.rdoMore_Right.Tag = "Align right";
            this.rdoMore_Right.Text = "Align right";
            this.rdoMore_Right.UseVisualStyleBackColor = true;
            this.rdoMore_Right.CheckedChanged += new System.EventHandler(this.More_Changed);
            // 
            // gbxMore_Value
            // 
            this.gbxMore_Value.Controls.Add(this.chkMore_InitValue);
            this.gbxMore_Value.Controls.Add(this.txtMore_InitValue);
            this.gbxMore_Value.Controls.Add(this.chkMore_Prefix);
            this.gbxMore_Value.Controls.Add(this.txtMore_Prefix);
            this.gbxMore_Value.Controls.Add(this.chkMore_Suffix);
            this.gbxMore_Value.Controls.Add(this.txtMore_Suffix);
            this.gbxMore_Value.Location = new System.Drawing.Point(12, 134);
            this.gbxMore_Value.Name = "gbxMore_Value";
            this.gbxMore_Value.Size = new System.Drawing.Size(360, 116);
            this.gbxMore_Value.TabIndex = 3;
            this.gbxMore_Value.TabStop = false;
            this.gbxMore_Value.Tag = "Value";
            this.gbxMore_Value.Text = "Value";
            // 
            // chkMore_InitValue
            // 
            this.chkMore_InitValue.Location = new System.Drawing.Point(14, 26);
            this.chkMore_InitValue.Name = "chkMore_InitValue";
            this.chkMore_InitValue.Size = new System.Drawing.Size(150, 20);
            this.chkMore_InitValue.TabIndex = 0;
            this.chkMore_InitValue.Tag = "Initial value";
            this.chkMore_InitValue.Text = "Initial value";
            this.chkMore_InitValue.UseVisualStyleBackColor = true;
            this.chkMore_InitValue.CheckedChanged += new System.EventHandler(this.More_Changed);
            // 
            // txtMore_InitValue
            // 
            this.txtMore_InitValue.Location = new System.Drawing.Point(180, 24);
            this.txtMore_InitValue.MaxLength = 10;
            this.txtMore_InitValue.Name = "txtMore_InitValue";
            this.txtMore_InitValue.Size = new System.Drawing.Size(160, 23);
            this.txtMore_InitValue.TabIndex = 1;
            this.txtMore_InitValue.TextChanged += new System.EventHandler(this.More_Changed);
            // 
            // chkMore_Prefix
            // 
            this.chkMore_Prefix.Location = new System.Drawing.Point(14, 56);
            this.chkMore_Prefix.Name = "chkMore_Prefix";
            this.chkMore_Prefix.Size = new System.Drawing.Size(150, 20);
            this.chkMore_Prefix.TabIndex = 2;
            this.chkMore_Prefix.Tag = "Add prefix";
            this.chkMore_Prefix.Text = "Add prefix";
            this.chkMore_Prefix.UseVisualStyleBackColor = true;
            this.chkMore_Prefix.CheckedChanged += new System.EventHandler(this.More_Changed);
            // 
            // txtMore_Prefix
            // 
            this.txtMore_Prefix.Location = new System.Drawing.Point(180, 54);
            this.txtMore_Prefix.MaxLength = 10;
            this.txtMore_Prefix.Name = "txtMore_Prefix";
            this.txtMore_Prefix.Size = new System.Drawing.Size(160, 23);
            this.txtMore_Prefix.TabIndex = 3;
            this.txtMore_Prefix.TextChanged += new System.EventHandler(this.More_Changed);
            // 
            // chkMore_Suffix
            // 
            this.chkMore_Suffix.Location = new System.Drawing.Point(14, 86);
            this.chkMore_Suffix.Name = "chkMore_Suffix";
            this.chkMore_Suffix.Size = new System.Drawing.Size(150, 20);
            this.chkMore_Suffix.TabIndex = 4;
            this.chkMore_Suffix.Tag = "Add suffix";
            this.chkMore_Suffix.Text = "Add suffix";
            this.chkMore_Suffix.UseVisualStyleBackColor = true;
            this.chkMore_Suffix.CheckedChanged += new System.EventHandler(this.More_Changed);
            // 
            // txtMore_Suffix
            // 
            this.txtMore_Suffix.Location = new System.Drawing.Point(180, 84);
            this.txtMore_Suffix.MaxLength = 10;
            this.txtMore_Suffix.Name = "txtMore_Suffix";
            this.txtMore_Suffix.Size = new System.Drawing.Size(160, 23);
            this.txtMore_Suffix.TabIndex = 5;
            this.txtMore_Suffix.TextChanged += new System.EventHandler(this.More_Changed);
            // 
            // gbxMore_Input
            // 
            this.gbxMore_Input.Controls.Add(this.chkMore_InputMask);
            this.gbxMore_Input.Controls.Add(this.chkMore_Partial);
            this.gbxMore_Input.Controls.Add(this.lblMore_StartPosition);
            this.gbxMore_Input.Controls.Add(this.cbxMore_StartPosition);
            this.gbxMore_Input.Controls.Add(this.lblMore_MaxLength);
            this.gbxMore_Input.Controls.Add(this.cbxMore_MaxLength);
            this.gbxMore_Input.Controls.Add(this.chkMore_Leading);
            this.gbxMore_Input.Controls.Add(this.txtMore_Leading);
            this.gbxMore_Input.Location = new System.Drawing.Point(12, 258);
            this.gbxMore_Input.Name = "gbxMore_Input";
            this.gbxMore_Input.Size = new System.Drawing.Size(360, 176);
            this.gbxMore_Input.TabIndex = 4;
            this.gbxMore_Input.TabStop = false;
            this.gbxMore_Input.Tag = "Input";
            this.gbxMore_Input.Text = "Input";
            // 
            // chkMore_InputMask
            // 
            this.chkMore_InputMask.Location = new System.Drawing.Point(14, 26);
            this.chkMore_InputMask.Name = "chkMore_InputMask";
            this.chkMore_InputMask.Size = new System.Drawing.Size(300, 20);
            this.chkMore_InputMask.TabIndex = 0;
            this.chkMore_InputMask.Tag = "Input mask";
            this.chkMore_InputMask.Text = "Input mask";
            this.chkMore_InputMask.UseVisualStyleBackColor = true;
            this.chkMore_InputMask.CheckedChanged += new System.EventHandler(this.More_Changed);
            // 
            // chkMore_Partial
            // 
            this.chkMore_Partial.Location = new System.Drawing.Point(14, 54);
            this.chkMore_Partial.Name = "chkMore_Partial";
            this.chkMore_Partial.Size = new System.Drawing.Size(300, 20);
            this.chkMore_Partial.TabIndex = 1;
            this.chkMore_Partial.Tag = "Read partial barcode";
            this.chkMore_Partial.Text = "Read partial barcode";
            this.chkMore_Partial.UseVisualStyleBackColor = true;
            this.chkMore_Partial.CheckedChanged += new System.EventHandler(this.More_Changed);
            // 
            // lblMore_StartPosition
            // 
            this.lblMore_StartPosition.AutoSize = true;
            this.lblMore_StartPosition.Location = new System.Drawing.Point(34, 84);
            this.lblMore_StartPosition.Name = "lblMore_StartPosition";
            this.lblMore_StartPosition.Size = new System.Drawing.Size(120, 16);
            this.lblMore_StartPosition.TabIndex = 2;
            this.lblMore_StartPosition.Tag = "Start position";
            this.lblMore_StartPosition.Text = "Start position";
            // 
            // cbxMore_StartPosition
            // 
            this.cbxMore_StartPosition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxMore_StartPosition.FormattingEnabled = true;
            this.cbxMore_StartPosition.Location = new System.Drawing.Point(180, 80);
            this.cbxMore_StartPosition.Name = "cbxMore_StartPosition";
            this.cbxMore_StartPosition.Size = new System.Drawing.Size(80, 24);
            this.cbxMore_StartPosition.TabIndex = 3;
            this.cbxMore_StartPosition.SelectedIndexChanged += new System.EventHandler(this.More_Changed);
            // 
            // lblMore_MaxLength
            // 
            this.lblMore_MaxLength.AutoSize = true;
            this.lblMore_MaxLength.Location = new System.Drawing.Point(34, 114);
            this.lblMore_MaxLength.Name = "lblMore_MaxLength";
            this.lblMore_MaxLength.Size = new System.Drawing.Size(120, 16);
            this.lblMore_MaxLength.TabIndex = 4;
            this.lblMore_MaxLength.Tag = "Max length";
            this.lblMore_MaxLength.Text = "Max length";
            // 
            // cbxMore_MaxLength
            // 
            this.cbxMore_MaxLength.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxMore_MaxLength.FormattingEnabled = true;
            this.cbxMore_MaxLength.Location = new System.Drawing.Point(180, 110);
            this.cbxMore_MaxLength.Name = "cbxMore_MaxLength";
            this.cbxMore_MaxLength.Size = new System.Drawing.Size(80, 24);
            this.cbxMore_MaxLength.TabIndex = 5;
            this.cbxMore_MaxLength.SelectedIndexChanged += new System.EventHandler(this.More_Changed);
            // 
            // chkMore_Leading
            // 
            this.chkMore_Leading.Location = new System.Drawing.Point(14, 144);
            this.chkMore_Leading.Name = "chkMore_Leading";
            this.chkMore_Leading.Size = new System.Drawing.Size(150, 20);
            this.chkMore_Leading.TabIndex = 6;
            this.chkMore_Leading.Tag = "Check leading";
            this.chkMore_Leading.Text = "Check leading";
            this.chkMore_Leading.UseVisualStyleBackColor = true;
            this.chkMore_Leading.CheckedChanged += new System.EventHandler(this.More_Changed);
            // 
            // txtMore_Leading
            // 
            this.txtMore_Leading.Location = new System.Drawing.Point(180, 142);
            this.txtMore_Leading.MaxLength = 6;
            this.txtMore_Leading.Name = "txtMore_Leading";
            this.txtMore_Leading.Size = new System.Drawing.Size(160, 23);
            this.txtMore_Leading.TabIndex = 7;
            this.txtMore_Leading.TextChanged += new System.EventHandler(this.More_Changed);
            // 
            // chkMore_CheckDigit
            // 
            this.chkMore_CheckDigit.Location = new System.Drawing.Point(16, 442);
            this.chkMore_CheckDigit.Name = "chkMore_CheckDigit";
            this.chkMore_CheckDigit.Size = new System.Drawing.Size(300, 20);
            this.chkMore_CheckDigit.TabIndex = 5;
            this.chkMore_CheckDigit.Tag = "Check digit verification";
            this.chkMore_CheckDigit.Text = "Check digit verification";
            this.chkMore_CheckDigit.UseVisualStyleBackColor = true;
            this.chkMore_CheckDigit.CheckedChanged += new System.EventHandler(this.More_Changed);
            // 
            // chkMore_AutoEnter
            // 
            this.chkMore_AutoEnter.Location = new System.Drawing.Point(16, 470);
            this.chkMore_AutoEnter.Name = "chkMore_AutoEnter";
            this.chkMore_AutoEnter.Size = new System.Drawing.Size(300, 20);
            this.chkMore_AutoEnter.TabIndex = 6;
            this.chkMore_AutoEnter.Tag = "Auto enter";
            this.chkMore_AutoEnter.Text = "Auto enter";
            this.chkMore_AutoEnter.UseVisualStyleBackColor = true;
            this.chkMore_AutoEnter.CheckedChanged += new System.EventHandler(this.More_Changed);
            // 
            // btnOK
            // 
            this.btnOK.Location = new System.Drawing.Point(292, 502);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(80, 28);
            this.btnOK.TabIndex = 7;
            this.btnOK.Tag = "OK";
            this.btnOK.Text = "OK";
            this.btnOK.UseVisualStyleBackColor = true;
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // frmMore
            // 
            this.AcceptButton = this.btnOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(386, 544);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.chkMore_AutoEnter);
            this.Controls.Add(this.chkMore_CheckDigit);
            this.Controls.Add(this.gbxMore_Input);
            this.Controls.Add(this.gbxMore_Value);
            this.Controls.Add(this.gbxMore_FixData);
            this.Controls.Add(this.lblLine);
            this.Controls.Add(this.lblForm);
            this.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Margin = new System.Windows.Forms.Padding(4);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmMore";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Tag = "Properties";
            this.Text = "Properties";
            this.Load += new System.EventHandler(this.frmMore_Load);
            this.gbxMore_FixData.ResumeLayout(false);
            this.gbxMore_Value.ResumeLayout(false);
            this.gbxMore_Value.PerformLayout();
            this.gbxMore_Input.ResumeLayout(false);
            this.gbxMore_Input.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
}
