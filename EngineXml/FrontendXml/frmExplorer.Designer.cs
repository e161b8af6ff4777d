namespace FrontendXml
{
    partial class frmExplorer
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            this.pnlDatiFattura = new System.Windows.Forms.Panel();
            this.tData = new System.Windows.Forms.RichTextBox();
            this.tError = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.lblDatiFattura = new System.Windows.Forms.Label();
            this.txtNomeFile = new System.Windows.Forms.TextBox();
            this.btnOpen = new System.Windows.Forms.Button();
            this.btnCancel = new System.Windows.Forms.Button();
            this.tFolder = new System.Windows.Forms.TextBox();
            this.picFolder = new System.Windows.Forms.PictureBox();
            this.picUp = new System.Windows.Forms.Button();
            this.cbFilter = new System.Windows.Forms.ComboBox();
            this.sp = new System.Windows.Forms.SplitContainer();
            this.tree = new System.Windows.Forms.TreeView();
            this.grd = new System.Windows.Forms.DataGridView();
            this.btnPreview = new System.Windows.Forms.Button();
            this.pnlDatiFattura.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.picFolder)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.sp)).BeginInit();
            this.sp.Panel1.SuspendLayout();
            this.sp.Panel2.SuspendLayout();
            this.sp.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grd)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlDatiFattura
            // 
            this.pnlDatiFattura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnlDatiFattura.Controls.Add(this.tData);
            this.pnlDatiFattura.Controls.Add(this.tError);
            this.pnlDatiFattura.Location = new System.Drawing.Point(775, 36);
            this.pnlDatiFattura.Name = "pnlDatiFattura";
            this.pnlDatiFattura.Size = new System.Drawing.Size(233, 430);
            this.pnlDatiFattura.TabIndex = 2;
            // 
            // tData
            // 
            this.tData.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.tData.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tData.Location = new System.Drawing.Point(0, 0);
            this.tData.Name = "tData";
            this.tData.ReadOnly = true;
            this.tData.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical;
            this.tData.Size = new System.Drawing.Size(231, 428);
            this.tData.TabIndex = 0;
            this.tData.Text = "";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(17, 510);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(54, 13);
            this.label1.TabIndex = 3;
            this.label1.Text = "Nome file:";
            // 
            // lblDatiFattura
            // 
            this.lblDatiFattura.AutoSize = true;
            this.lblDatiFattura.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblDatiFattura.Location = new System.Drawing.Point(775, 16);
            this.lblDatiFattura.Name = "lblDatiFattura";
            this.lblDatiFattura.Size = new System.Drawing.Size(140, 13);
            this.lblDatiFattura.TabIndex = 16;
            this.lblDatiFattura.Text = "Dati fattura selezionata";
            // 
            // txtNomeFile
            // 
            this.txtNomeFile.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtNomeFile.Location = new System.Drawing.Point(77, 505);
            this.txtNomeFile.Name = "txtNomeFile";
            this.txtNomeFile.Size = new System.Drawing.Size(692, 23);
            this.txtNomeFile.TabIndex = 4;
            // 
            // btnOpen
            // 
            this.btnOpen.Font = new System.Drawing.Font("Microsoft Sans Serif", 11F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnOpen.Location = new System.Drawing.Point(775, 532);
            this.btnOpen.Name = "btnOpen";
            this.btnOpen.Size = new System.Drawing.Size(110, 32);
            this.btnOpen.TabIndex = 5;
            this.btnOpen.Text = "&Scegli";
            this.btnOpen.UseVisualStyleBackColor = true;
            // 
            // btnCancel
            // 
            this.btnCancel.Location = new System.Drawing.Point(908, 537);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(100, 26);
            this.btnCancel.TabIndex = 6;
            this.btnCancel.Text = "Annulla";
            this.btnCancel.UseVisualStyleBackColor = true;
            // 
            // tFolder
            // 
            this.tFolder.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tFolder.Location = new System.Drawing.Point(32, 10);
            this.tFolder.Name = "tFolder";
            this.tFolder.Size = new System.Drawing.Size(737, 23);
            this.tFolder.TabIndex = 7;
            // 
            // picFolder
            // 
            this.picFolder.BackColor = System.Drawing.Color.White;
            this.picFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.picFolder.Location = new System.Drawing.Point(17, 10);
            this.picFolder.Name = "picFolder";
            this.picFolder.Size = new System.Drawing.Size(16, 23);
            this.picFolder.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.picFolder.TabIndex = 8;
            this.picFolder.TabStop = false;
            // 
            // picUp
            // 
            this.picUp.Location = new System.Drawing.Point(0, 10);
            this.picUp.Name = "picUp";
            this.picUp.Size = new System.Drawing.Size(16, 23);
            this.picUp.TabIndex = 10;
            this.picUp.UseVisualStyleBackColor = true;
            // 
            // cbFilter
            // 
            this.cbFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbFilter.FormattingEnabled = true;
            this.cbFilter.Location = new System.Drawing.Point(776, 507);
            this.cbFilter.Name = "cbFilter";
            this.cbFilter.Size = new System.Drawing.Size(232, 21);
            this.cbFilter.TabIndex = 11;
            // 
            // sp
            // 
            this.sp.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.sp.Location = new System.Drawing.Point(0, 36);
            this.sp.Name = "sp";
            this.sp.Panel1MinSize = 180;
            // 
            // sp.Panel1
            // 
            this.sp.Panel1.Controls.Add(this.tree);
            // 
            // sp.Panel2
            // 
            this.sp.Panel2.Controls.Add(this.grd);
            this.sp.Size = new System.Drawing.Size(769, 430);
            this.sp.SplitterDistance = 260;
            this.sp.SplitterWidth = 3;
            this.sp.TabIndex = 13;
            // 
            // tree
            // 
            this.tree.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tree.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tree.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawText;
            this.tree.FullRowSelect = true;
            this.tree.HideSelection = false;
            this.tree.HotTracking = true;
            this.tree.Indent = 19;
            this.tree.ItemHeight = 20;
            this.tree.Location = new System.Drawing.Point(0, 0);
            this.tree.Name = "tree";
            this.tree.ShowLines = true;
            this.tree.ShowNodeToolTips = true;
            this.tree.ShowPlusMinus = true;
            this.tree.ShowRootLines = true;
            this.tree.Size = new System.Drawing.Size(260, 430);
            this.tree.TabIndex = 1;
            // 
            // grd
            // 
            this.grd.Location = new System.Drawing.Point(0, 0);
            this.grd.Name = "grd";
            this.grd.Size = new System.Drawing.Size(512, 463);
            this.grd.TabIndex = 13;
            // 
            // btnPreview
            // 
            this.btnPreview.Enabled = false;
            this.btnPreview.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnPreview.Location = new System.Drawing.Point(775, 472);
            this.btnPreview.Name = "btnPreview";
            this.btnPreview.Size = new System.Drawing.Size(233, 25);
            this.btnPreview.TabIndex = 14;
            this.btnPreview.Text = "Visualizza Anteprima";
            this.btnPreview.UseVisualStyleBackColor = true;
            // 
            // tError
            // 
            this.tError.BackColor = System.Drawing.Color.White;
            this.tError.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.tError.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tError.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tError.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(128)))), ((int)(((byte)(0)))));
            this.tError.Location = new System.Drawing.Point(0, 0);
            this.tError.Name = "tError";
            this.tError.Size = new System.Drawing.Size(231, 428);
            this.tError.TabIndex = 1;
            this.tError.Text = "Questo file NON è una Fattura Elettronica";
            this.tError.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.tError.Visible = false;
            // 
            // frmExplorer
            // 
            this.AcceptButton = this.btnOpen;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.btnCancel;
            this.ClientSize = new System.Drawing.Size(1014, 571);
            this.Controls.Add(this.btnPreview);
            this.Controls.Add(this.sp);
            this.Controls.Add(this.cbFilter);
            this.Controls.Add(this.picUp);
            this.Controls.Add(this.tFolder);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOpen);
            this.Controls.Add(this.txtNomeFile);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.lblDatiFattura);
            this.Controls.Add(this.pnlDatiFattura);
            this.Controls.Add(this.picFolder);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmExplorer";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Selezione fattura elettronica";
            this.pnlDatiFattura.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.picFolder)).EndInit();
            this.sp.Panel1.ResumeLayout(false);
            this.sp.Panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.sp)).EndInit();
            this.sp.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grd)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Panel pnlDatiFattura;
        private System.Windows.Forms.RichTextBox tData;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label lblDatiFattura;
        private System.Windows.Forms.TextBox txtNomeFile;
        private System.Windows.Forms.Button btnOpen;
        private System.Windows.Forms.Button btnCancel;
        private System.Windows.Forms.TextBox tFolder;
        private System.Windows.Forms.PictureBox picFolder;
        private System.Windows.Forms.Button picUp;
        private System.Windows.Forms.ComboBox cbFilter;
        private System.Windows.Forms.SplitContainer sp;
        private System.Windows.Forms.TreeView tree;
        private System.Windows.Forms.DataGridView grd;
        private System.Windows.Forms.Button btnPreview;
        private System.Windows.Forms.Label tError;
    }
}
