namespace GetStart_C_Sharp
{
    partial class frmData
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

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
            this.optExpense = new System.Windows.Forms.RadioButton();
            this.optIncome = new System.Windows.Forms.RadioButton();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.cmbOK = new System.Windows.Forms.Button();
            this.comboAccts = new System.Windows.Forms.ComboBox();
            this.label1 = new System.Windows.Forms.Label();
            this.cmbGetData = new System.Windows.Forms.Button();
            this.txtGetData = new System.Windows.Forms.TextBox();
            this.cmbSetData = new System.Windows.Forms.Button();
            this.txtSetData = new System.Windows.Forms.TextBox();
            this.groupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // optExpense
            // 
            this.optExpense.AutoSize = true;
            this.optExpense.Location = new System.Drawing.Point(6, 19);
            this.optExpense.Name = "optExpense";
            this.optExpense.Size = new System.Drawing.Size(66, 17);
            this.optExpense.TabIndex = 0;
            this.optExpense.TabStop = true;
            this.optExpense.Text = "Expense";
            this.optExpense.UseVisualStyleBackColor = true;
            this.optExpense.CheckedChanged += new System.EventHandler(this.optExpense_CheckedChanged);
            // 
            // optIncome
            // 
            this.optIncome.AutoSize = true;
            this.optIncome.Location = new System.Drawing.Point(88, 19);
            this.optIncome.Name = "optIncome";
            this.optIncome.Size = new System.Drawing.Size(69, 17);
            this.optIncome.TabIndex = 1;
            this.optIncome.TabStop = true;
            this.optIncome.Text = "Revenue";
            this.optIncome.UseVisualStyleBackColor = true;
            this.optIncome.CheckedChanged += new System.EventHandler(this.optIncome_CheckedChanged);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.optExpense);
            this.groupBox1.Controls.Add(this.optIncome);
            this.groupBox1.Location = new System.Drawing.Point(13, 27);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(165, 62);
            this.groupBox1.TabIndex = 2;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Account Type";
            // 
            // cmbOK
            // 
            this.cmbOK.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.cmbOK.Location = new System.Drawing.Point(89, 284);
            this.cmbOK.Name = "cmbOK";
            this.cmbOK.Size = new System.Drawing.Size(75, 24);
            this.cmbOK.TabIndex = 3;
            this.cmbOK.Text = "Exit";
            this.cmbOK.UseVisualStyleBackColor = true;
            this.cmbOK.Click += new System.EventHandler(this.cmbOK_Click);
            // 
            // comboAccts
            // 
            this.comboAccts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboAccts.FormattingEnabled = true;
            this.comboAccts.Location = new System.Drawing.Point(12, 126);
            this.comboAccts.Name = "comboAccts";
            this.comboAccts.Size = new System.Drawing.Size(188, 21);
            this.comboAccts.Sorted = true;
            this.comboAccts.TabIndex = 4;
            this.comboAccts.SelectedIndexChanged += new System.EventHandler(this.comboAccts_SelectedIndexChanged);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(12, 109);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(52, 13);
            this.label1.TabIndex = 5;
            this.label1.Text = "Accounts";
            // 
            // cmbGetData
            // 
            this.cmbGetData.Location = new System.Drawing.Point(12, 169);
            this.cmbGetData.Name = "cmbGetData";
            this.cmbGetData.Size = new System.Drawing.Size(75, 24);
            this.cmbGetData.TabIndex = 6;
            this.cmbGetData.Text = "Get Data";
            this.cmbGetData.UseVisualStyleBackColor = true;
            this.cmbGetData.Click += new System.EventHandler(this.cmbGetData_Click);
            // 
            // txtGetData
            // 
            this.txtGetData.Location = new System.Drawing.Point(113, 171);
            this.txtGetData.Name = "txtGetData";
            this.txtGetData.ReadOnly = true;
            this.txtGetData.Size = new System.Drawing.Size(114, 20);
            this.txtGetData.TabIndex = 7;
            // 
            // cmbSetData
            // 
            this.cmbSetData.Location = new System.Drawing.Point(12, 214);
            this.cmbSetData.Name = "cmbSetData";
            this.cmbSetData.Size = new System.Drawing.Size(75, 24);
            this.cmbSetData.TabIndex = 8;
            this.cmbSetData.Text = "Set Data";
            this.cmbSetData.UseVisualStyleBackColor = true;
            this.cmbSetData.Click += new System.EventHandler(this.cmbSetData_Click);
            // 
            // txtSetData
            // 
            this.txtSetData.Location = new System.Drawing.Point(113, 218);
            this.txtSetData.Name = "txtSetData";
            this.txtSetData.Size = new System.Drawing.Size(114, 20);
            this.txtSetData.TabIndex = 9;
            // 
            // frmData
            // 
            this.AcceptButton = this.cmbOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.cmbOK;
            this.ClientSize = new System.Drawing.Size(253, 320);
            this.Controls.Add(this.txtSetData);
            this.Controls.Add(this.cmbSetData);
            this.Controls.Add(this.txtGetData);
            this.Controls.Add(this.cmbGetData);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.comboAccts);
            this.Controls.Add(this.cmbOK);
            this.Controls.Add(this.groupBox1);
            this.Name = "frmData";
            this.Text = "Income and Expense Account Data";
            this.Load += new System.EventHandler(this.frmData_Load);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.RadioButton optExpense;
        private System.Windows.Forms.RadioButton optIncome;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.Button cmbOK;
        private System.Windows.Forms.ComboBox comboAccts;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Button cmbGetData;
        private System.Windows.Forms.TextBox txtGetData;
        private System.Windows.Forms.Button cmbSetData;
        private System.Windows.Forms.TextBox txtSetData;
    }
}
