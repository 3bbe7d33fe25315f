namespace RenraTro
{
    partial class frmDataConvert
    {
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.GroupBox gbxFile;
        private System.Windows.Forms.Label lblSource;
        private System.Windows.Forms.TextBox txtSource;
        private System.Windows.Forms.Button btnSource;
        private System.Windows.Forms.Label lblTarget;
        private System.Windows.Forms.TextBox txtTarget;
        private System.Windows.Forms.Button btnTarget;
        private System.Windows.Forms.GroupBox gbxMode;
        private System.Windows.Forms.RadioButton rdoDelimiter;
        private System.Windows.Forms.TextBox txtDelimiter;
        private System.Windows.Forms.RadioButton rdoField;
        private System.Windows.Forms.Panel panField;
        private System.Windows.Forms.ListView lvwField;
        private System.Windows.Forms.ColumnHeader colFieldName;
        private System.Windows.Forms.ColumnHeader colFieldLength;
        private System.Windows.Forms.Label lblFieldName;
        private System.Windows.Forms.TextBox txtFieldName;
        private System.Windows.Forms.Label lblFieldLength;
        private System.Windows.Forms.TextBox txtFieldLength;
        private System.Windows.Forms.Button btnFieldAdd;
        private System.Windows.Forms.Button btnFieldEdit;
        private System.Windows.Forms.Button btnFieldRemove;
        private System.Windows.Forms.CheckBox chkMerge;
        private System.Windows.Forms.CheckBox chkFirst;
        private System.Windows.Forms.Button btnConvert;

        /// <summary>
        /// Disposes resources used by the form.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.gbxFile = new System.Windows.Forms.GroupBox();
            this.lblSource = new System.Windows.Forms.Label();
            this.txtSource = new System.Windows.Forms.TextBox();
            this.btnSource = new System.Windows.Forms.Button();
            this.lblTarget = new System.Windows.Forms.Label();
            this.txtTarget = new System.Windows.Forms.TextBox();
            this.btnTarget = new System.Windows.Forms.Button();
            this.gbxMode = new System.Windows.Forms.GroupBox();
            this.rdoDelimiter = new System.Windows.Forms.RadioButton();
            this.txtDelimiter = new System.Windows.Forms.TextBox();
            this.rdoField = new System.Windows.Forms.RadioButton();
            this.panField = new System.Windows.Forms.Panel();
            this.lvwField = new System.Windows.Forms.ListView();
            this.colFieldName = new System.Windows.Forms.ColumnHeader();
            this.colFieldLength = new System.Windows.Forms.ColumnHeader();
            this.lblFieldName = new System.Windows.Forms.Label();
            this.txtFieldName = new System.Windows.Forms.TextBox();
            this.lblFieldLength = new System.Windows.Forms.Label();
            this.txtFieldLength = new System.Windows.Forms.TextBox();
            this.btnFieldAdd = new System.Windows.Forms.Button();
            this.btnFieldEdit = new System.Windows.Forms.Button();
            this.btnFieldRemove = new System.Windows.Forms.Button();
            this.chkMerge = new System.Windows.Forms.CheckBox();
            this.chkFirst = new System.Windows.Forms.CheckBox();
            this.btnConvert = new System.Windows.Forms.Button();
            this.gbxFile.SuspendLayout();
            this.gbxMode.SuspendLayout();
            this.panField.SuspendLayout();
            this.SuspendLayout();
            // 
            // gbxFile
            // 
            this.gbxFile.Controls.Add(this.lblSource);
            this.gbxFile.Controls.Add(this.txtSource);
            this.gbxFile.Controls.Add(this.btnSource);
            this.gbxFile.Controls.Add(this.lblTarget);
            this.gbxFile.Controls.Add(this.txtTarget);
            this.gbxFile.Controls.Add(this.btnTarget);
            this.gbxFile.Location = new System.Drawing.Point(12, 12);
            this.gbxFile.Name = "gbxFile";
            this.gbxFile.Size = new System.Drawing.Size(475, 98);
            this.gbxFile.TabIndex = 0;
            this.gbxFile.TabStop = false;
            this.gbxFile.Tag = "File Properties";
            this.gbxFile.Text = "File Properties";
            // 
            // lblSource
            // 
            this.lblSource.AutoSize = true;
            this.lblSource.Location = new System.Drawing.Point(19, 30);
            this.lblSource.Name = "lblSource";
            this.lblSource.Size = new System.Drawing.Size(80, 16);
            this.lblSource.TabIndex = 0;
            this.lblSource.Tag = "Text File : ";
            this.lblSource.Text = "Text File : ";
            // 
            // txtSource
            // 
            this.txtSource.BackColor = System.Drawing.Color.White;
            this.txtSource.Location = new System.Drawing.Point(113, 27);
            this.txtSource.Name = "txtSource";
            this.txtSource.ReadOnly = true;
            this.txtSource.Size = new System.Drawing.Size(254, 23);
            this.txtSource.TabIndex = 1;
            // 
            // btnSource
            // 
            this.btnSource.Location = new System.Drawing.Point(373, 25);
            this.btnSource.Name = "btnSource";
            this.btnSource.Size = new System.Drawing.Size(86, 27);
            this.btnSource.TabIndex = 2;
            this.btnSource.Tag = "Browse";
            this.btnSource.Text = "Browse";
            this.btnSource.UseVisualStyleBackColor = true;
            this.btnSource.Click += new System.EventHandler(this.btnSource_Click);
            // 
            // lblTarget
            // 
            this.lblTarget.AutoSize = true;
            this.lblTarget.Location = new System.Drawing.Point(19, 63);
            this.lblTarget.Name = "lblTarget";
            this.lblTarget.Size = new System.Drawing.Size(84, 16);
            this.lblTarget.TabIndex = 3;
            this.lblTarget.Tag = "Excel File : ";
            this.lblTarget.Text = "Excel File : ";
            // 
            // txtTarget
            // 
            this.txtTarget.BackColor = System.Drawing.Color.White;
            this.txtTarget.Location = new System.Drawing.Point(113, 60);
            this.txtTarget.Name = "txtTarget";
            this.txtTarget.ReadOnly = true;
            this.txtTarget.Size = new System.Drawing.Size(254, 23);
            this.txtTarget.TabIndex = 4;
            // 
            // btnTarget
            // 
            this.btnTarget.Location = new System.Drawing.Point(373, 58);
            this.btnTarget.Name = "btnTarget";
            this.btnTarget.Size = new System.Drawing.Size(86, 27);
            this.btnTarget.TabIndex = 5;
            this.btnTarget.Tag = "Browse";
            this.btnTarget.Text = "Browse";
            this.btnTarget.UseVisualStyleBackColor = true;
            this.btnTarget.Click += new System.EventHandler(this.btnTarget_Click);
            // 
            // gbxMode
            // 
            this.gbxMode.Controls.Add(this.rdoDelimiter);
            this.gbxMode.Controls.Add(this.txtDelimiter);
            this.gbxMode.Controls.Add(this.rdoField);
            this.gbxMode.Controls.Add(this.panField);
            this.gbxMode.Location = new System.Drawing.Point(12, 118);
            this.gbxMode.Name = "gbxMode";
            this.gbxMode.Size = new System.Drawing.Size(475, 262);
            this.gbxMode.TabIndex = 1;
            this.gbxMode.TabStop = false;
            this.gbxMode.Tag = "Convert Mode";
            this.gbxMode.Text = "Convert Mode";
            // 
            // rdoDelimiter
            // 
            this.rdoDelimiter.AutoSize = true;
            this.rdoDelimiter.Checked = true;
            this.rdoDelimiter.Location = new System.Drawing.Point(22, 26);
            this.rdoDelimiter.Name = "rdoDelimiter";
            this.rdoDelimiter.Size = new System.Drawing.Size(97, 20);
            this.rdoDelimiter.TabIndex = 0;
            this.rdoDelimiter.TabStop = true;
            this.rdoDelimiter.Tag = "Delimiter : ";
            this.rdoDelimiter.Text = "Delimiter : ";
            this.rdoDelimiter.UseVisualStyleBackColor = true;
            this.rdoDelimiter.CheckedChanged += new System.EventHandler(this.rdoMode_CheckedChanged);
            // 
            // txtDelimiter
            // 
            this.txtDelimiter.Location = new System.Drawing.Point(140, 24);
            this.txtDelimiter.Name = "txtDelimiter";
            this.txtDelimiter.Size = new System.Drawing.Size(60, 23);
            this.txtDelimiter.TabIndex = 1;
            this.txtDelimiter.Text = ",";
            // 
            // rdoField
            // 
            this.rdoField.AutoSize = true;
            this.rdoField.Location = new System.Drawing.Point(22, 54);
            this.rdoField.Name = "rdoField";
            this.rdoField.Size = new System.Drawing.Size(99, 20);
            this.rdoField.TabIndex = 2;
            this.rdoField.Tag = "Fixed Field";
            this.rdoField.Text = "Fixed Field";
            this.rdoField.UseVisualStyleBackColor = true;
            this.rdoField.CheckedChanged += new System.EventHandler(this.rdoMode_CheckedChanged);
            // 
            // panField
            // 
            this.panField.Controls.Add(this.lvwField);
            this.panField.Controls.Add(this.lblFieldName);
            this.panField.Controls.Add(this.txtFieldName);
            this.panField.Controls.Add(this.lblFieldLength);
            this.panField.Controls.Add(this.txtFieldLength);
            this.panField.Controls.Add(this.btnFieldAdd);
            this.panField.Controls.Add(this.btnFieldEdit);
            this.panField.Controls.Add(this.btnFieldRemove);
            this.panField.Controls.Add(this.chkMerge);
            this.panField.Location = new System.Drawing.Point(38, 78);
            this.panField.Name = "panField";
            this.panField.Size = new System.Drawing.Size(431, 178);
            this.panField.TabIndex = 3;
            // 
            // lvwField
            // 
            this.lvwField.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.colFieldName,
            this.colFieldLength});
            this.lvwField.FullRowSelect = true;
            this.lvwField.GridLines = true;
            this.lvwField.HideSelection = false;
            this.lvwField.Location = new System.Drawing.Point(3, 3);
            this.lvwField.MultiSelect = false;
            this.lvwField.Name = "lvwField";
            this.lvwField.Size = new System.Drawing.Size(260, 144);
            this.lvwField.TabIndex = 0;
            this.lvwField.UseCompatibleStateImageBehavior = false;
            this.lvwField.View = System.Windows.Forms.View.Details;
            this.lvwField.SelectedIndexChanged += new System.EventHandler(this.lvwField_SelectedIndexChanged);
            // 
            // colFieldName
            // 
            this.colFieldName.Tag = "Field Name";
            this.colFieldName.Text = "Field Name";
            this.colFieldName.Width = 160;
            // 
            // colFieldLength
            // 
            this.colFieldLength.Tag = "Length";
            this.colFieldLength.Text = "Length";
            this.colFieldLength.Width = 80;
            // 
            // lblFieldName
            // 
            this.lblFieldName.AutoSize = true;
            this.lblFieldName.Location = new System.Drawing.Point(272, 3);
            this.lblFieldName.Name = "lblFieldName";
            this.lblFieldName.Size = new System.Drawing.Size(95, 16);
            this.lblFieldName.TabIndex = 1;
            this.lblFieldName.Tag = "Field Name : ";
            this.lblFieldName.Text = "Field Name : ";
            // 
            // txtFieldName
            // 
            this.txtFieldName.Location = new System.Drawing.Point(275, 22);
            this.txtFieldName.Name = "txtFieldName";
            this.txtFieldName.Size = new System.Drawing.Size(146, 23);
            this.txtFieldName.TabIndex = 2;
            // 
            // lblFieldLength
            // 
            this.lblFieldLength.AutoSize = true;
            this.lblFieldLength.Location = new System.Drawing.Point(272, 50);
            this.lblFieldLength.Name = "lblFieldLength";
            this.lblFieldLength.Size = new System.Drawing.Size(64, 16);
            this.lblFieldLength.TabIndex = 3;
            this.lblFieldLength.Tag = "Length : ";
            this.lblFieldLength.Text = "Length : ";
            // 
            // txtFieldLength
            // 
            this.txtFieldLength.Location = new System.Drawing.Point(275, 69);
            this.txtFieldLength.Name = "txtFieldLength";
            this.txtFieldLength.Size = new System.Drawing.Size(146, 23);
            this.txtFieldLength.TabIndex = 4;
            // 
            // btnFieldAdd
            // 
            this.btnFieldAdd.Location = new System.Drawing.Point(275, 99);
            this.btnFieldAdd.Name = "btnFieldAdd";
            this.btnFieldAdd.Size = new System.Drawing.Size(70, 27);
            this.btnFieldAdd.TabIndex = 5;
            this.btnFieldAdd.Tag = "Add";
            this.btnFieldAdd.Text = "Add";
            this.btnFieldAdd.UseVisualStyleBackColor = true;
            this.btnFieldAdd.Click += new System.EventHandler(this.btnFieldAdd_Click);
            // 
            // btnFieldEdit
            // 
            this.btnFieldEdit.Location = new System.Drawing.Point(351, 99);
            this.btnFieldEdit.Name = "btnFieldEdit";
            this.btnFieldEdit.Size = new System.Drawing.Size(70, 27);
            this.btnFieldEdit.TabIndex = 6;
            this.btnFieldEdit.Tag = "Edit";
            this.btnFieldEdit.Text = "Edit";
            this.btnFieldEdit.UseVisualStyleBackColor = true;
            this.btnFieldEdit.Click += new System.EventHandler(this.btnFieldEdit_Click);
            // 
            // btnFieldRemove
            // 
            this.btnFieldRemove.Location = new System.Drawing.Point(275, 131);
            this.btnFieldRemove.Name = "btnFieldRemove";
            this.btnFieldRemove.Size = new System.Drawing.Size(146, 27);
            this.btnFieldRemove.TabIndex = 7;
            this.btnFieldRemove.Tag = "Remove";
            this.btnFieldRemove.Text = "Remove";
            this.btnFieldRemove.UseVisualStyleBackColor = true;
            this.btnFieldRemove.Click += new System.EventHandler(this.btnFieldRemove_Click);
            // 
            // chkMerge
            // 
            this.chkMerge.AutoSize = true;
            this.chkMerge.Location = new System.Drawing.Point(3, 154);
            this.chkMerge.Name = "chkMerge";
            this.chkMerge.Size = new System.Drawing.Size(300, 20);
            this.chkMerge.TabIndex = 8;
            this.chkMerge.Tag = "Put the rest of a record into the last field.";
            this.chkMerge.Text = "Put the rest of a record into the last field.";
            this.chkMerge.UseVisualStyleBackColor = true;
            // 
            // chkFirst
            // 
            this.chkFirst.AutoSize = true;
            this.chkFirst.Location = new System.Drawing.Point(34, 388);
            this.chkFirst.Name = "chkFirst";
            this.chkFirst.Size = new System.Drawing.Size(168, 20);
            this.chkFirst.TabIndex = 2;
            this.chkFirst.Tag = "Skip the first record.";
            this.chkFirst.Text = "Skip the first record.";
            this.chkFirst.UseVisualStyleBackColor = true;
            // 
            // btnConvert
            // 
            this.btnConvert.Location = new System.Drawing.Point(188, 418);
            this.btnConvert.Name = "btnConvert";
            this.btnConvert.Size = new System.Drawing.Size(125, 28);
            this.btnConvert.TabIndex = 3;
            this.btnConvert.Tag = "Convert";
            this.btnConvert.Text = "Convert";
            this.btnConvert.UseVisualStyleBackColor = true;
            this.btnConvert.Click += new System.EventHandler(this.btnConvert_Click);
            // 
            // frmDataConvert
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(501, 458);
            this.Controls.Add(this.gbxFile);
            this.Controls.Add(this.gbxMode);
            this.Controls.Add(this.chkFirst);
            this.Controls.Add(this.btnConvert);
            this.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Margin = new System.Windows.Forms.Padding(4);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmDataConvert";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Tag = "Data Convert";
            this.Text = "Data Convert";
            this.Load += new System.EventHandler(this.frmDataConvert_Load);
            this.gbxFile.ResumeLayout(false);
            this.gbxFile.PerformLayout();
            this.gbxMode.ResumeLayout(false);
            this.gbxMode.PerformLayout();
            this.panField.ResumeLayout(false);
            this.panField.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
