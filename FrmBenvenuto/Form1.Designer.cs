namespace FrmBenvenuto {
    partial class Form1 {
        /// <summary>
        ///  Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        ///  Clean up any resources being used.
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
        ///  Required method for Designer support - do not modify
        ///  the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.lblTitolo = new System.Windows.Forms.Label();
            this.lblTesto = new System.Windows.Forms.Label();
            this.lblRagioneSociale = new System.Windows.Forms.Label();
            this.txtRagioneSociale = new System.Windows.Forms.TextBox();
            this.lblPartitaIva = new System.Windows.Forms.Label();
            this.txtPartitaIva = new System.Windows.Forms.TextBox();
            this.lblNome = new System.Windows.Forms.Label();
            this.txtNome = new System.Windows.Forms.TextBox();
            this.lblEmail = new System.Windows.Forms.Label();
            this.txtEmail = new System.Windows.Forms.TextBox();
            this.lblTelefono = new System.Windows.Forms.Label();
            this.txtTelefono = new System.Windows.Forms.TextBox();
            this.picTelefono = new System.Windows.Forms.PictureBox();
            this.btnAvanti = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.picTelefono)).BeginInit();
            this.SuspendLayout();
            //
            // lblTitolo
            //
            this.lblTitolo.AutoSize = true;
            this.lblTitolo.Font = new System.Drawing.Font("Segoe UI", 16F, System.Drawing.FontStyle.Bold);
            this.lblTitolo.Location = new System.Drawing.Point(18, 18);
            this.lblTitolo.Name = "lblTitolo";
            this.lblTitolo.Text = "Benvenuto in TalreDor";
            //
            // lblTesto
            //
            this.lblTesto.Location = new System.Drawing.Point(20, 60);
            this.lblTesto.Name = "lblTesto";
            this.lblTesto.Size = new System.Drawing.Size(480, 60);
            this.lblTesto.Text = "Grazie per aver scelto TalreDor. Con Avanti il programma prepara la cartella degli archivi, il database e la ditta di esempio.\r\nSe lo desidera, lasci i suoi dati per registrarsi (facoltativo).";
            //
            // lblRagioneSociale
            //
            this.lblRagioneSociale.AutoSize = true;
            this.lblRagioneSociale.Location = new System.Drawing.Point(20, 133);
            this.lblRagioneSociale.Name = "lblRagioneSociale";
            this.lblRagioneSociale.Text = "Ragione sociale";
            //
            // txtRagioneSociale
            //
            this.txtRagioneSociale.Location = new System.Drawing.Point(150, 130);
            this.txtRagioneSociale.Name = "txtRagioneSociale";
            this.txtRagioneSociale.Size = new System.Drawing.Size(300, 23);
            this.txtRagioneSociale.TabIndex = 0;
            //
            // lblPartitaIva
            //
            this.lblPartitaIva.AutoSize = true;
            this.lblPartitaIva.Location = new System.Drawing.Point(20, 168);
            this.lblPartitaIva.Name = "lblPartitaIva";
            this.lblPartitaIva.Text = "Partita IVA";
            //
            // txtPartitaIva
            //
            this.txtPartitaIva.Location = new System.Drawing.Point(150, 165);
            this.txtPartitaIva.Name = "txtPartitaIva";
            this.txtPartitaIva.Size = new System.Drawing.Size(300, 23);
            this.txtPartitaIva.TabIndex = 1;
            //
            // lblNome
            //
            this.lblNome.AutoSize = true;
            this.lblNome.Location = new System.Drawing.Point(20, 203);
            this.lblNome.Name = "lblNome";
            this.lblNome.Text = "Nome";
            //
            // txtNome
            //
            this.txtNome.Location = new System.Drawing.Point(150, 200);
            this.txtNome.Name = "txtNome";
            this.txtNome.Size = new System.Drawing.Size(300, 23);
            this.txtNome.TabIndex = 2;
            //
            // lblEmail
            //
            this.lblEmail.AutoSize = true;
            this.lblEmail.Location = new System.Drawing.Point(20, 238);
            this.lblEmail.Name = "lblEmail";
            this.lblEmail.Text = "E-mail";
            //
            // txtEmail
            //
            this.txtEmail.Location = new System.Drawing.Point(150, 235);
            this.txtEmail.Name = "txtEmail";
            this.txtEmail.Size = new System.Drawing.Size(300, 23);
            this.txtEmail.TabIndex = 3;
            //
            // lblTelefono
            //
            this.lblTelefono.AutoSize = true;
            this.lblTelefono.Location = new System.Drawing.Point(20, 273);
            this.lblTelefono.Name = "lblTelefono";
            this.lblTelefono.Text = "Telefono";
            //
            // txtTelefono
            //
            this.txtTelefono.Location = new System.Drawing.Point(150, 270);
            this.txtTelefono.Name = "txtTelefono";
            this.txtTelefono.Size = new System.Drawing.Size(300, 23);
            this.txtTelefono.TabIndex = 4;
            //
            // picTelefono
            //
            this.picTelefono.Image = global::FrmBenvenuto.Properties.Resources.phone_305741_640;
            this.picTelefono.Location = new System.Drawing.Point(460, 270);
            this.picTelefono.Name = "picTelefono";
            this.picTelefono.Size = new System.Drawing.Size(24, 24);
            this.picTelefono.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.picTelefono.TabStop = false;
            //
            // btnAvanti
            //
            this.btnAvanti.Image = global::FrmBenvenuto.Properties.Resources.right_arrow;
            this.btnAvanti.ImageAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnAvanti.Location = new System.Drawing.Point(380, 330);
            this.btnAvanti.Name = "btnAvanti";
            this.btnAvanti.Size = new System.Drawing.Size(120, 36);
            this.btnAvanti.TabIndex = 5;
            this.btnAvanti.Text = "Avanti";
            this.btnAvanti.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage;
            this.btnAvanti.Click += new System.EventHandler(this.btnAvanti_Click);
            //
            // Form1
            //
            this.AcceptButton = this.btnAvanti;
            this.AutoScaleDimensions = new System.Drawing.SizeF(7F, 15F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(520, 390);
            this.Controls.Add(this.lblTitolo);
            this.Controls.Add(this.lblTesto);
            this.Controls.Add(this.lblRagioneSociale);
            this.Controls.Add(this.txtRagioneSociale);
            this.Controls.Add(this.lblPartitaIva);
            this.Controls.Add(this.txtPartitaIva);
            this.Controls.Add(this.lblNome);
            this.Controls.Add(this.txtNome);
            this.Controls.Add(this.lblEmail);
            this.Controls.Add(this.txtEmail);
            this.Controls.Add(this.lblTelefono);
            this.Controls.Add(this.txtTelefono);
            this.Controls.Add(this.picTelefono);
            this.Controls.Add(this.btnAvanti);
            this.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.Name = "Form1";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "TalreDor";
            ((System.ComponentModel.ISupportInitialize)(this.picTelefono)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion

        private System.Windows.Forms.Label lblTitolo;
        private System.Windows.Forms.Label lblTesto;
        private System.Windows.Forms.Label lblRagioneSociale;
        private System.Windows.Forms.TextBox txtRagioneSociale;
        private System.Windows.Forms.Label lblPartitaIva;
        private System.Windows.Forms.TextBox txtPartitaIva;
        private System.Windows.Forms.Label lblNome;
        private System.Windows.Forms.TextBox txtNome;
        private System.Windows.Forms.Label lblEmail;
        private System.Windows.Forms.TextBox txtEmail;
        private System.Windows.Forms.Label lblTelefono;
        private System.Windows.Forms.TextBox txtTelefono;
        private System.Windows.Forms.PictureBox picTelefono;
        private System.Windows.Forms.Button btnAvanti;
    }
}
