/*
 * Shows a dialog where four decimal one-time contribution amounts (Aktien, Renten, Immo, Leben)
 * are edited and handed back to the caller. The constructor stores the four values and pushes them
 * into the currency inputs through fillGUI. Each input's Validated handler copies its value back
 * into the matching field, which the read-only properties expose. OK and Cancel set DialogResult
 * and close the form, and the caller reads the result and the properties afterwards. A field
 * changes as soon as its input is validated, whichever button later closes the form.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using Common_UI.ApplicationImplementation.Base;

namespace Tool_UI.BRINONO.ApplicationFrames
{
	/// <summary>
	/// Erfassung der Möglichkeit einen Einmalbeitrag zu erfassen
	/// Nach Erfassung/Versagung wird das DialogResult belegt.
	/// Aktien
	/// Renten
	/// Immobilienfonds
	/// Leben
	/// </summary>
	public class ErfassungEinmalBeitrag : UIDetailmasken
	{
		/// <summary>
		/// Eigenschaft 'Aktien'
		/// </summary>
		private decimal aktien;

		/// <summary>
		/// Eigenschaft 'Renten'
		/// </summary>
		private decimal renten;

		/// <summary>
		/// Eigenschaft 'Immo'
		/// </summary>
		private decimal immo;

		/// <summary>
		/// Eigenschaft 'Leben'
		/// </summary>
		private decimal leben;
		private System.ComponentModel.IContainer components;
		private Infragistics.Win.Misc.UltraGroupBox groupBox1;
		private Infragistics.Win.Misc.UltraLabel label4;
		/// <summary>
		/// Each CurrencyInput is paired with a label and a backing decimal field. Its Validated
		/// handler is wired in InitializeComponent.
		/// </summary>
		private Common_UI.Components.Input.CurrencyInput neEinmalbeitragLeben;
		private Infragistics.Win.Misc.UltraLabel label3;
		private Common_UI.Components.Input.CurrencyInput neEinmalbeitragImmofonds;
		private Infragistics.Win.Misc.UltraLabel label2;
		private Common_UI.Components.Input.CurrencyInput neEinmalbeitragRenten;
		private Infragistics.Win.Misc.UltraLabel label1;
		private Common_UI.Components.Input.CurrencyInput neEinmalbeitragAktien;

		/// <summary>
		/// Erzeugt eine neue Instanz der <see cref="ErfassungEinmalBeitrag"/>-Klasse
		/// </summary>
		public ErfassungEinmalBeitrag(decimal aktien, decimal renten, decimal immo, decimal leben)
		{
			// This must run before fillGUI, because the currency inputs are only created here and
			// would still be null otherwise.
			InitializeComponent();
			registerKeyEventHandler(this);
			this.aktien = aktien;
			this.renten = renten;
			this.immo = immo;
			this.leben = leben;
			// This runs after the four fields are assigned, so the inputs show the values passed
			// in rather than zero.
			fillGUI();
		}


		/// <summary> 
		/// Eigenschaft 'Aktien'
		/// </summary>
		public decimal Aktien
		{ get { return aktien; } }

		/// <summary> 
		/// Eigenschaft 'Renten'
		/// </summary>
		public decimal Renten
		{ get { return renten; } }

		/// <summary> 
		/// Eigenschaft 'Immo'
		/// </summary>
		public decimal Immo
		{ get { return immo; } }

		/// <summary> 
		/// Eigenschaft 'Leben'
		/// </summary>
		public decimal Leben
		{ get { return leben; } }

		/// <summary>
		/// Overwrites whatever the inputs currently show with the stored field values.
		/// </summary>
		public void fillGUI()
		{
			neEinmalbeitragAktien.Value = aktien;
			neEinmalbeitragRenten.Value = renten;
			neEinmalbeitragImmofonds.Value = immo;
			neEinmalbeitragLeben.Value = leben;
		}
		#region Events

		#region View-Events

		/// <summary>
		/// Event auf Klick Event des OK Buttons
		/// </summary>
		/// <param name="sender">object</param>
		/// <param name="e">EventArgs</param>
		private void btnOk_Click(object sender, System.EventArgs e)
		{
			// The caller checks for DialogResult.OK before taking over the four properties.
			DialogResult = DialogResult.OK;
			Close();
		}

		/// <summary>
		/// Event auf Klick des Abbrechen Buttons
		/// </summary>
		/// <param name="sender">object</param>
		/// <param name="e">EventArgs</param>
		private void btnAbbrechen_Click(object sender, System.EventArgs e)
		{
			
			DialogResult = DialogResult.Cancel;
			Close();
		}

		#endregion

		private void neEinmalbeitragAktien_Validated(object sender, System.EventArgs e)
		{
			// Validated fires only after focus leaves the input and validation succeeds, so a
			// value still being typed is not yet in the field.
			aktien = neEinmalbeitragAktien.Value;
		}

		private void neEinmalbeitragRenten_Validated(object sender, System.EventArgs e)
		{
			renten = neEinmalbeitragRenten.Value;
		}

		private void neEinmalbeitragImmofonds_Validated(object sender, System.EventArgs e)
		{
			immo = neEinmalbeitragImmofonds.Value;
		}

		private void neEinmalbeitragLeben_Validated(object sender, System.EventArgs e)
		{
			leben = neEinmalbeitragLeben.Value;
		}

		#endregion

		/// <summary>
		/// Verwendete Ressourcen bereinigen.
		/// </summary>
		/// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
		protected override void Dispose( bool disposing )
		{
			// The components container is not assigned in InitializeComponent, so the null check
			// keeps this from throwing.
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			// The base form is disposed in both cases, after this form's own container.
			base.Dispose( disposing );
		}

		#region Designer generated code
		/// <summary>
		/// Die Methode unterstützt die Designer-Funktionalität und darf nicht mit dem Code-Editor geändert werden.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ErfassungEinmalBeitrag));
			groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
			label4 = new Infragistics.Win.Misc.UltraLabel();
			neEinmalbeitragLeben = new Common_UI.Components.Input.CurrencyInput();
			label3 = new Infragistics.Win.Misc.UltraLabel();
			neEinmalbeitragImmofonds = new Common_UI.Components.Input.CurrencyInput();
			label2 = new Infragistics.Win.Misc.UltraLabel();
			neEinmalbeitragRenten = new Common_UI.Components.Input.CurrencyInput();
			label1 = new Infragistics.Win.Misc.UltraLabel();
			neEinmalbeitragAktien = new Common_UI.Components.Input.CurrencyInput();
			pnlHeader.SuspendLayout();
			groupBox1.SuspendLayout();
			this.SuspendLayout();
			// 
			// pnlHeader
			// 
			this.pnlHeader.Size = new System.Drawing.Size(474, 32);
			this.pnlHeader.TabIndex = 20;
			// 
			// lblTitel
			// 
			this.lblTitel.Size = new System.Drawing.Size(231, 18);
			this.lblTitel.Text = "Kapitalprodukte Einmalbeiträge";
			// 
			// btnAbbrechen
			// 
			this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
			this.btnAbbrechen.Location = new System.Drawing.Point(253, 193);
			this.btnAbbrechen.TabIndex = 10;
			this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
			// 
			// btnOk
			// 
			this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
			this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
			this.btnOk.Location = new System.Drawing.Point(127, 193);
			this.btnOk.TabIndex = 9;
			this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
			// 
			// groupBox1
			// 
			this.groupBox1.Controls.Add(this.label4);
			this.groupBox1.Controls.Add(this.neEinmalbeitragLeben);
			this.groupBox1.Controls.Add(this.label3);
			this.groupBox1.Controls.Add(this.neEinmalbeitragImmofonds);
			this.groupBox1.Controls.Add(this.label2);
			this.groupBox1.Controls.Add(this.neEinmalbeitragRenten);
			this.groupBox1.Controls.Add(this.label1);
			this.groupBox1.Controls.Add(this.neEinmalbeitragAktien);
			this.groupBox1.Location = new System.Drawing.Point(12, 54);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(449, 129);
			this.groupBox1.TabIndex = 21;
			this.groupBox1.TabStop = false;
			this.groupBox1.Text = "Einmalbeiträge";
			// 
			// label4
			// 
			this.label4.Location = new System.Drawing.Point(6, 95);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(232, 22);
			this.label4.TabIndex = 16;
			this.label4.Text = "Einmalbeitrag in Lebensversicherung";
			// 
			// neEinmalbeitragLeben
			// 
			this.neEinmalbeitragLeben.Location = new System.Drawing.Point(266, 95);
			this.neEinmalbeitragLeben.Name = "neEinmalbeitragLeben";
			this.neEinmalbeitragLeben.Size = new System.Drawing.Size(170, 22);
			this.neEinmalbeitragLeben.TabIndex = 15;
			this.neEinmalbeitragLeben.Tag = null;
			this.neEinmalbeitragLeben.Validated += new System.EventHandler(this.neEinmalbeitragLeben_Validated);
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point(6, 69);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(232, 22);
			this.label3.TabIndex = 14;
			this.label3.Text = "Einmalbeitrag in offene Immobilienfonds";
			// 
			// neEinmalbeitragImmofonds
			// 
			this.neEinmalbeitragImmofonds.Location = new System.Drawing.Point(266, 69);
			this.neEinmalbeitragImmofonds.Name = "neEinmalbeitragImmofonds";
			this.neEinmalbeitragImmofonds.Size = new System.Drawing.Size(170, 22);
			this.neEinmalbeitragImmofonds.TabIndex = 13;
			this.neEinmalbeitragImmofonds.Tag = null;
			this.neEinmalbeitragImmofonds.Validated += new System.EventHandler(this.neEinmalbeitragImmofonds_Validated);
			// 
			// label2
			// 
			this.label2.Location = new System.Drawing.Point(6, 43);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(232, 22);
			this.label2.TabIndex = 12;
			this.label2.Text = "Einmalbeitrag in Rentenfonds";
			// 
			// neEinmalbeitragRenten
			// 
			this.neEinmalbeitragRenten.Location = new System.Drawing.Point(266, 43);
			this.neEinmalbeitragRenten.Name = "neEinmalbeitragRenten";
			this.neEinmalbeitragRenten.Size = new System.Drawing.Size(170, 22);
			this.neEinmalbeitragRenten.TabIndex = 11;
			this.neEinmalbeitragRenten.Tag = null;
			this.neEinmalbeitragRenten.Validated += new System.EventHandler(this.neEinmalbeitragRenten_Validated);
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(6, 17);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(232, 22);
			this.label1.TabIndex = 10;
			this.label1.Text = "Einmalbeitrag in Aktienfonds";
			// 
			// neEinmalbeitragAktien
			// 
			this.neEinmalbeitragAktien.Location = new System.Drawing.Point(266, 17);
			this.neEinmalbeitragAktien.Name = "neEinmalbeitragAktien";
			this.neEinmalbeitragAktien.Size = new System.Drawing.Size(170, 22);
			this.neEinmalbeitragAktien.TabIndex = 9;
			this.neEinmalbeitragAktien.Tag = null;
			this.neEinmalbeitragAktien.Validated += new System.EventHandler(this.neEinmalbeitragAktien_Validated);
			// 
			// ErfassungEinmalBeitrag
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.ClientSize = new System.Drawing.Size(474, 222);
			this.Controls.Add(this.groupBox1);
			this.Name = "ErfassungEinmalBeitrag";
			this.Text = "Erfassung Einmalbeiträge";
			this.Titel = "Kapitalprodukte Einmalbeiträge";
			this.Controls.SetChildIndex(this.groupBox1, 0);
			this.Controls.SetChildIndex(this.pnlHeader, 0);
			this.Controls.SetChildIndex(this.btnAbbrechen, 0);
			this.Controls.SetChildIndex(this.btnOk, 0);
			pnlHeader.ResumeLayout(false);
			pnlHeader.PerformLayout();
			groupBox1.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion
	}
}
