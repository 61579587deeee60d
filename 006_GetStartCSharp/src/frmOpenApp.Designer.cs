namespace GetStart_C_Sharp
{
    partial class frmOpenApp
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
            this.label1 = new System.Windows.Forms.Label();
            this.comboClusters = new System.Windows.Forms.ComboBox();
            this.label2 = new System.Windows.Forms.Label();
            this.comboApps = new System.Windows.Forms.ComboBox();
            this.cmbOk = new System.Windows.Forms.Button();
            this.cmbCancel = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(12, 20);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(39, 13);
            this.label1.TabIndex = 0;
            this.label1.Text = "Cluster";
            // 
            // comboClusters
            // 
            this.comboClusters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboClusters.FormattingEnabled = true;
            this.comboClusters.Location = new System.Drawing.Point(12, 36);
            this.comboClusters.Name = "comboClusters";
            this.comboClusters.Size = new System.Drawing.Size(155, 21);
            this.comboClusters.Sorted = true;
            this.comboClusters.TabIndex = 1;
            this.comboClusters.SelectedIndexChanged += new System.EventHandler(this.comboClusters_SelectedIndexChanged);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(12, 96);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(59, 13);
            this.label2.TabIndex = 2;
            this.label2.Text = "Application";
            // 
            // comboApps
            // 
            this.comboApps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboApps.Enabled = false;
            this.comboApps.FormattingEnabled = true;
            this.comboApps.Location = new System.Drawing.Point(12, 112);
            this.comboApps.Name = "comboApps";
            this.comboApps.Size = new System.Drawing.Size(155, 21);
            this.comboApps.Sorted = true;
            this.comboApps.TabIndex = 3;
            this.comboApps.SelectedIndexChanged += new System.EventHandler(this.comboBoxApps_SelectedIndexChanged);
            // 
            // cmbOk
            // 
            this.cmbOk.Location = new System.Drawing.Point(12, 181);
            this.cmbOk.Name = "cmbOk";
            this.cmbOk.Size = new System.Drawing.Size(75, 24);
            this.cmbOk.TabIndex = 4;
            this.cmbOk.Text = "OK";
            this.cmbOk.UseVisualStyleBackColor = true;
            this.cmbOk.Click += new System.EventHandler(this.cmbOk_Click);
            // 
            // cmbCancel
            // 
            this.cmbCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.cmbCancel.Location = new System.Drawing.Point(110, 181);
            this.cmbCancel.Name = "cmbCancel";
            this.cmbCancel.Size = new System.Drawing.Size(75, 24);
            this.cmbCancel.TabIndex = 5;
            this.cmbCancel.Text = "Cancel";
            this.cmbCancel.UseVisualStyleBackColor = true;
            this.cmbCancel.Click += new System.EventHandler(this.cmbCancel_Click);
            // 
            // frmOpenApp
            // 
            this.AcceptButton = this.cmbOk;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.cmbCancel;
            this.ClientSize = new System.Drawing.Size(292, 273);
            this.Controls.Add(this.cmbCancel);
            this.Controls.Add(this.cmbOk);
            this.Controls.Add(this.comboApps);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.comboClusters);
            this.Controls.Add(this.label1);
            this.Name = "frmOpenApp";
            this.Text = "Open Application";
            this.Load += new System.EventHandler(this.frmOpenApp_Load);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.ComboBox comboClusters;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.ComboBox comboApps;
        private System.Windows.Forms.Button cmbOk;
        private System.Windows.Forms.Button cmbCancel;
    }
}
