namespace RenraTro
{
    partial class frmStamp
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.Label lblForm;
        private System.Windows.Forms.GroupBox gbxStamp_Date;
        private System.Windows.Forms.CheckBox chkStamp_Year;
        private System.Windows.Forms.ComboBox cbxStamp_YearFormat;
        private System.Windows.Forms.CheckBox chkStamp_Month;
        private System.Windows.Forms.CheckBox chkStamp_Day;
        private System.Windows.Forms.CheckBox chkStamp_DateSeparator;
        private System.Windows.Forms.ComboBox cbxStamp_DateSeparator;
        private System.Windows.Forms.Label lblStamp_DateStyle;
        private System.Windows.Forms.ComboBox cbxStamp_DateStyle;
        private System.Windows.Forms.GroupBox gbxStamp_Time;
        private System.Windows.Forms.CheckBox chkStamp_Hour;
        private System.Windows.Forms.CheckBox chkStamp_Minute;
        private System.Windows.Forms.CheckBox chkStamp_Second;
        private System.Windows.Forms.CheckBox chkStamp_TimeSeparator;
        private System.Windows.Forms.ComboBox cbxStamp_TimeSeparator;
        private System.Windows.Forms.CheckBox chkStamp_DTSeparate;
        private System.Windows.Forms.ComboBox cbxStamp_DTSeparate;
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
            this.gbxStamp_Date = new System.Windows.Forms.GroupBox();
            this.chkStamp_Year = new System.Windows.Forms.CheckBox();
            this.cbxStamp_YearFormat = new System.Windows.Forms.ComboBox();
            this.chkStamp_Month = new System.Windows.Forms.CheckBox();
            this.chkStamp_Day = new System.Windows.Forms.CheckBox();
            this.chkStamp_DateSeparator = new System.Windows.Forms.CheckBox();
            this.cbxStamp_DateSeparator = new System.Windows.Forms.ComboBox();
            this.lblStamp_DateStyle = new System.Windows.Forms.Label();
            this.cbxStamp_DateStyle = new System.Windows.Forms.ComboBox();
            this.gbxStamp_Time = new System.Windows.Forms.GroupBox();
            this.chkStamp_Hour = new System.Windows.Forms.CheckBox();
            this.chkStamp_Minute = new System.Windows.Forms.CheckBox();
            this.chkStamp_Second = new System.Windows.Forms.CheckBox();
            this.chkStamp_TimeSeparator = new System.Windows.Forms.CheckBox();
            this.cbxStamp_TimeSeparator = new System.Windows.Forms.ComboBox();
            this.chkStamp_DTSeparate = new System.Windows.Forms.CheckBox();
            this.cbxStamp_DTSeparate = new System.Windows.Forms.ComboBox();
            this.btnOK = new System.Windows.Forms.Button();
            this.gbxStamp_Date.SuspendLayout();
            this.gbxStamp_Time.SuspendLayout();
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
            // gbxStamp_Date
            // 
            this.gbxStamp_Date.Controls.Add(this.chkStamp_Year);
            this.gbxStamp_Date.Controls.Add(this.cbxStamp_YearFormat);
            this.gbxStamp_Date.Controls.Add(this.chkStamp_Month);
            this.gbxStamp_Date.Controls.Add(this.chkStamp_Day);
            this.gbxStamp_Date.Controls.Add(this.chkStamp_DateSeparator);
            this.gbxStamp_Date.Controls.Add(this.cbxStamp_DateSeparator);
            this.gbxStamp_Date.Controls.Add(this.lblStamp_DateStyle);
            this.gbxStamp_Date.Controls.Add(this.cbxStamp_DateStyle);
            this.gbxStamp_Date.Location = new System.Drawing.Point(12, 38);
            this.gbxStamp_Date.Name = "gbxStamp_Date";
            this.gbxStamp_Date.Size = new System.Drawing.Size(330, 182);
            this.gbxStamp_Date.TabIndex = 1;
            this.gbxStamp_Date.TabStop = false;
            this.gbxStamp_Date.Tag = "Date";
            this.gbxStamp_Date.Text = "Date";
            // 
            // chkStamp_Year
            // 
            this.chkStamp_Year.Location = new System.Drawing.Point(14, 26);
            this.chkStamp_Year.Name = "chkStamp_Year";
            this.chkStamp_Year.Size = new System.Drawing.Size(120, 20);
            this.chkStamp_Year.TabIndex = 0;
            this.chkStamp_Year.Tag = "Year";
            this.chkStamp_Year.Text = "Year";
            this.chkStamp_Year.UseVisualStyleBackColor = true;
            this.chkStamp_Year.CheckedChanged += new System.EventHandler(this.Stamp_Changed);
            // 
            // cbxStamp_YearFormat
            // 
            this.cbxStamp_YearFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxStamp_YearFormat.FormattingEnabled = true;
            this.cbxStamp_YearFormat.Items.AddRange(new object[] {
            "YYYY",
            "YY"});
            this.cbxStamp_YearFormat.Location = new System.Drawing.Point(150, 24);
            this.cbxStamp_YearFormat.Name = "cbxStamp_YearFormat";
            this.cbxStamp_YearFormat.Size = new System.Drawing.Size(160, 24);
            this.cbxStamp_YearFormat.TabIndex = 1;
            this.cbxStamp_YearFormat.SelectedIndexChanged += new System.EventHandler(this.Stamp_Changed);
            // 
            // chkStamp_Month
            // 
            this.chkStamp_Month.Location = new System.Drawing.Point(14, 54);
            this.chkStamp_Month.Name = "chkStamp_Month";
            this.chkStamp_Month.Size = new System.Drawing.Size(120, 20);
            this.chkStamp_Month.TabIndex = 2;
            this.chkStamp_Month.Tag = "Month";
            this.chkStamp_Month.Text = "Month";
            this.chkStamp_Month.UseVisualStyleBackColor = true;
            this.chkStamp_Month.CheckedChanged += new System.EventHandler(this.Stamp_Changed);
            // 
            // chkStamp_Day
            // 
            this.chkStamp_Day.Location = new System.Drawing.Point(14, 82);
            this.chkStamp_Day.Name = "chkStamp_Day";
            this.chkStamp_Day.Size = new System.Drawing.Size(120, 20);
            this.chkStamp_Day.TabIndex = 3;
            this.chkStamp_Day.Tag = "Day";
            this.chkStamp_Day.Text = "Day";
            this.chkStamp_Day.UseVisualStyleBackColor = true;
            this.chkStamp_Day.CheckedChanged += new System.EventHandler(this.Stamp_Changed);
            // 
            // chkStamp_DateSeparator
            // 
            this.chkStamp_DateSeparator.Location = new System.Drawing.Point(14, 110);
            this.chkStamp_DateSeparator.Name = "chkStamp_DateSeparator";
            this.chkStamp_DateSeparator.Size = new System.Drawing.Size(130, 20);
            this.chkStamp_DateSeparator.TabIndex = 4;
            this.chkStamp_DateSeparator.Tag = "Separator";
            this.chkStamp_DateSeparator.Text = "Separator";
            this.chkStamp_DateSeparator.UseVisualStyleBackColor = true;
            this.chkStamp_DateSeparator.CheckedChanged += new System.EventHandler(this.Stamp_Changed);
            // 
            // cbxStamp_DateSeparator
            // 
            this.cbxStamp_DateSeparator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxStamp_DateSeparator.FormattingEnabled = true;
            this.cbxStamp_DateSeparator.Location = new System.Drawing.Point(150, 108);
            this.cbxStamp_DateSeparator.Name = "cbxStamp_DateSeparator";
            this.cbxStamp_DateSeparator.Size = new System.Drawing.Size(160, 24);
            this.cbxStamp_DateSeparator.TabIndex = 5;
            this.cbxStamp_DateSeparator.SelectedIndexChanged += new System.EventHandler(this.Stamp_Changed);
            // 
            // lblStamp_DateStyle
            // 
            this.lblStamp_DateStyle.AutoSize = true;
            this.lblStamp_DateStyle.Location = new System.Drawing.Point(14, 142);
            this.lblStamp_DateStyle.Name = "lblStamp_DateStyle";
            this.lblStamp_DateStyle.Size = new System.Drawing.Size(120, 16);
            this.lblStamp_DateStyle.TabIndex = 6;
            this.lblStamp_DateStyle.Tag = "Style";
            this.lblStamp_DateStyle.Text = "Style";
            // 
            // cbxStamp_DateStyle
            // 
            this.cbxStamp_DateStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxStamp_DateStyle.FormattingEnabled = true;
            this.cbxStamp_DateStyle.Items.AddRange(new object[] {
            "Y/M/D",
            "M/D/Y",
            "D/M/Y"});
            this.cbxStamp_DateStyle.Location = new System.Drawing.Point(150, 138);
            this.cbxStamp_DateStyle.Name = "cbxStamp_DateStyle";
            this.cbxStamp_DateStyle.Size = new System.Drawing.Size(160, 24);
            this.cbxStamp_DateStyle.TabIndex = 7;
            this.cbxStamp_DateStyle.SelectedIndexChanged += new System.EventHandler(this.Stamp_Changed);
            // 
            // gbxStamp_Time
            // 
            this.gbxStamp_Time.Controls.Add(this.chkStamp_Hour);
            this.gbxStamp_Time.Controls.Add(this.chkStamp_Minute);
            this.gbxStamp_Time.Controls.Add(this.chkStamp_Second);
            this.gbxStamp_Time.Controls.Add(this.chkStamp_TimeSeparator);
            this.gbxStamp_Time.Controls.Add(this.cbxStamp_TimeSeparator);
            this.gbxStamp_Time.Location = new System.Drawing.Point(12, 228);
            this.gbxStamp_Time.Name = "gbxStamp_Time";
            this.gbxStamp_Time.Size = new System.Drawing.Size(330, 144);
            this.gbxStamp_Time.TabIndex = 2;
            this.gbxStamp_Time.TabStop = false;
            this.gbxStamp_Time.Tag = "Time";
            this.gbxStamp_Time.Text = "Time";
            // 
            // chkStamp_Hour
            // 
            this.chkStamp_Hour.Location = new System.Drawing.Point(14, 26);
            this.chkStamp_Hour.Name = "chkStamp_Hour";
            this.chkStamp_Hour.Size = new System.Drawing.Size(120, 20);
            this.chkStamp_Hour.TabIndex = 0;
            this.chkStamp_Hour.Tag = "Hour";
            this.chkStamp_Hour.Text = "Hour";
            this.chkStamp_Hour.UseVisualStyleBackColor = true;
            this.chkStamp_Hour.CheckedChanged += new System.EventHandler(this.Stamp_Changed);
            // 
            // chkStamp_Minute
            // 
            this.chkStamp_Minute.Location = new System.Drawing.Point(14, 54);
            this.chkStamp_Minute.Name = "chkStamp_Minute";
            this.chkStamp_Minute.Size = new System.Drawing.Size(120, 20);
            this.chkStamp_Minute.TabIndex = 1;
            this.chkStamp_Minute.Tag = "Minute";
            this.chkStamp_Minute.Text = "Minute";
            this.chkStamp_Minute.UseVisualStyleBackColor = true;
            this.chkStamp_Minute.CheckedChanged += new System.EventHandler(this.Stamp_Changed);
            // 
            // chkStamp_Second
            // 
            this.chkStamp_Second.Location = new System.Drawing.Point(14, 82);
            this.chkStamp_Second.Name = "chkStamp_Second";
            this.chkStamp_Second.Size = new System.Drawing.Size(120, 20);
            this.chkStamp_Second.TabIndex = 2;
            this.chkStamp_Second.Tag = "Second";
            this.chkStamp_Second.Text = "Second";
            this.chkStamp_Second.UseVisualStyleBackColor = true;
            this.chkStamp_Second.CheckedChanged += new System.EventHandler(this.Stamp_Changed);
            // 
            // chkStamp_TimeSeparator
            // 
            this.chkStamp_TimeSeparator.Location = new System.Drawing.Point(14, 110);
            this.chkStamp_TimeSeparator.Name = "chkStamp_TimeSeparator";
            this.chkStamp_TimeSeparator.Size = new System.Drawing.Size(130, 20);
            this.chkStamp_TimeSeparator.TabIndex = 3;
            this.chkStamp_TimeSeparator.Tag = "Separator";
            this.chkStamp_TimeSeparator.Text = "Separator";
            this.chkStamp_TimeSeparator.UseVisualStyleBackColor = true;
            this.chkStamp_TimeSeparator.CheckedChanged += new System.EventHandler(this.Stamp_Changed);
            // 
            // cbxStamp_TimeSeparator
            // 
            this.cbxStamp_TimeSeparator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxStamp_TimeSeparator.FormattingEnabled = true;
            this.cbxStamp_TimeSeparator.Location = new System.Drawing.Point(150, 108);
            this.cbxStamp_TimeSeparator.Name = "cbxStamp_TimeSeparator";
            this.cbxStamp_TimeSeparator.Size = new System.Drawing.Size(160, 24);
            this.cbxStamp_TimeSeparator.TabIndex = 4;
            this.cbxStamp_TimeSeparator.SelectedIndexChanged += new System.EventHandler(this.Stamp_Changed);
            // 
            // chkStamp_DTSeparate
            // 
            this.chkStamp_DTSeparate.Location = new System.Drawing.Point(14, 386);
            this.chkStamp_DTSeparate.Name = "chkStamp_DTSeparate";
            this.chkStamp_DTSeparate.Size = new System.Drawing.Size(180, 20);
            this.chkStamp_DTSeparate.TabIndex = 3;
            this.chkStamp_DTSeparate.Tag = "Date/Time separator";
            this.chkStamp_DTSeparate.Text = "Date/Time separator";
            this.chkStamp_DTSeparate.UseVisualStyleBackColor = true;
            this.chkStamp_DTSeparate.CheckedChanged += new System.EventHandler(this.Stamp_Changed);
            // 
            // cbxStamp_DTSeparate
            // 
            this.cbxStamp_DTSeparate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxStamp_DTSeparate.FormattingEnabled = true;
            this.cbxStamp_DTSeparate.Location = new System.Drawing.Point(200, 384);
            this.cbxStamp_DTSeparate.Name = "cbxStamp_DTSeparate";
            this.cbxStamp_DTSeparate.Size = new System.Drawing.Size(142, 24);
            this.cbxStamp_DTSeparate.TabIndex = 4;
            this.cbxStamp_DTSeparate.SelectedIndexChanged += new System.EventHandler(this.Stamp_Changed);
            // 
            // btnOK
            // 
            this.btnOK.Location = new System.Drawing.Point(262, 422);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(80, 28);
            this.btnOK.TabIndex = 5;
            this.btnOK.Tag = "OK";
            this.btnOK.Text = "OK";
            this.btnOK.UseVisualStyleBackColor = true;
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // frmStamp
            // 
            this.AcceptButton = this.btnOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(356, 464);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.cbxStamp_DTSeparate);
            this.Controls.Add(this.chkStamp_DTSeparate);
            this.Controls.Add(this.gbxStamp_Time);
            this.Controls.Add(this.gbxStamp_Date);
            this.Controls.Add(this.lblForm);
            this.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Margin = new System.Windows.Forms.Padding(4);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmStamp";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Tag = "Date && Time Format";
            this.Text = "Date && Time Format";
            this.Load += new System.EventHandler(this.frmStamp_Load);
            this.gbxStamp_Date.ResumeLayout(false);
            this.gbxStamp_Date.PerformLayout();
            this.gbxStamp_Time.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
}
