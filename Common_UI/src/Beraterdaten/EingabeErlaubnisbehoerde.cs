/*
 * A Windows Forms user control that shows and edits the name and postal address of one
 * Erlaubnisbehoerde object: postbox, street, house number, postcode and town. Assigning the
 * property stores the object and copies its values into six text editors through fillGUI. When
 * focus leaves an editor, its Validated handler writes that editor's text back through the
 * object's setters and refills every editor. The constructor builds the controls, then sets the
 * postcode limit and the editors' enabled state from the application context, so those steps
 * depend on the editors already existing.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win;
using Common_UI.ApplicationImplementation.Base;
using Common_Core.Model.Beraterdaten;
using Common_Base.Config;
using Common_Core.ApplicationContext;
using Common_Base.Application;

namespace Common_UI.Beraterdaten
{
	/// <summary>
	/// Panel editing the responsible licensing authority of an advisor; edits are written straight
	/// into the assigned Erlaubnisbehoerde.
	/// </summary>
	public class EingabeErlaubnisbehoerde : UIBasisControl
	{
		/// <summary>
		/// True only while fillGUI is writing editor texts; it is the re-entry guard that fillGUI
		/// checks.
		/// </summary>
		private bool updating;
		/// <summary>
		/// The object being edited; the handlers call its setters and those of its address
		/// directly, so changes reach it without a separate save step.
		/// </summary>
		private Erlaubnisbehoerde mErlaubnisbehoerde;
		private System.ComponentModel.IContainer components;
		private UltraGroupBox grpZustaendigeErlaubnisbehoerde;
		protected UltraLabel lblOrtErlaubnisbehoerde;
		protected UltraLabel lblPLZErlaubnisbehoerde;
		protected UltraLabel lblStrasseErlaubnisbehoerde;
		protected UltraLabel lblNameErlaubnisbehoerde;
		protected UltraLabel lblPostfachErlaubnisbehoerde;
		private UltraLabel lblPLZErlaubnisbehoerdeStern;
		private UltraLabel lblStrasseErlaubnisbehoerdeStern;
		private UltraLabel lblNameErlaubnisbehoerdeStern;
		private UltraLabel lblPflichteingabeHinweis;
		public UltraTextEditor txtOrtErlaubnisbehoerde;
		public UltraTextEditor txtPLZErlaubnisbehoerde;
		public UltraTextEditor txtHausnummerErlaubnisbehoerde;
		public UltraTextEditor txtStrasseErlaubnisbehoerde;
		public UltraTextEditor txtNameErlaubnisbehoerde;
		public UltraTextEditor txtPostfachErlaubnisbehoerde;

		public EingabeErlaubnisbehoerde()
		{
			// Must run first: CustomInitialization and setControlPropertys both touch editors that
			// are still null before this call.
			InitializeComponent();
			this.CustomInitialization();

			// Without an application context (for example in the designer) the editors keep their
			// default enabled state.
			if (AppContextProvider.getApplicationContext() != null)
			{
				// The UI setting switches all six text editors together; labels and the group box
				// stay enabled because only UltraTextEditor instances are changed.
				this.setControlPropertys(this,ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowBeraterErlaubnisbehoerdeEnabled());
			}
			this.registerKeyEventHandler(this);

		}

		// Im Gegensatz zum Konstruktor der Basisklasse
		// werden hier nur GUI-Elemente benutzt!
		private void CustomInitialization()
		{
			// Durch gesetzte ApplicationId des ApplicationContext
			// ergibt sich AppSpezifischer UI Type
			IAppContextData context = (IAppContextData)AppContextProvider.getApplicationContext();
			// The postcode length comes from the application context, so it differs per
			// application; without a context (for example in the designer) the editor keeps its
			// default length, like the constructor.
			if (context != null)
			{
				// The limit is looked up under the key "PLZ", so an application with another
				// postcode format only changes its context, not this control.
				txtPLZErlaubnisbehoerde.MaxLength = context.getMaxLengthForString("PLZ");
			}
		}

		/// <summary>
		/// Alle UltraTextEditor-Controls auf Editierbarkeit setzen
		/// </summary>
		/// <param name="c">Das Parent-Control</param>
		/// <param name="enabled">Flag ob editierbar oder nicht</param>
		private void setControlPropertys(Control c, bool enabled)
		{
			// Recurses through all nested controls, since the editors sit inside the group box,
			// not directly on this control.
			foreach (Control ctrl in c.Controls)
			{
				if(ctrl is UltraTextEditor)
				{
					ctrl.Enabled = enabled;
				}
				// Called for every child, editors included, so controls at any nesting depth are
				// reached.
				this.setControlPropertys(ctrl, enabled);
			}
		}

		public Erlaubnisbehoerde Erlaubnisbehoerde
		{
			set 	
			{
				// A null value is ignored and the previous object and its displayed values stay in
				// place; handlers still dereference mErlaubnisbehoerde, so a value must be set
				// before any editor is validated.
				if (value != null)
				{
					this.mErlaubnisbehoerde = value;
					this.fillGUI();
				}					
			}
			get { return this.mErlaubnisbehoerde; }
		}

		public override void fillGUI()
		{
			// The guard stops re-entry: setting Text here can raise events that lead back into
			// fillGUI, and without the flag the controls would be refilled while still being
			// written.
			if(updating)
				return;

			updating = true;

			// Both mErlaubnisbehoerde and the object returned by getAdresse are used without null
			// checks, so fillGUI may only run after the property has been set.
			this.txtNameErlaubnisbehoerde.Text=mErlaubnisbehoerde.getName();
			this.txtPostfachErlaubnisbehoerde.Text = mErlaubnisbehoerde.getAdresse().getPostfach();
			this.txtStrasseErlaubnisbehoerde.Text = mErlaubnisbehoerde.getAdresse().getStrasse();
			this.txtHausnummerErlaubnisbehoerde.Text = mErlaubnisbehoerde.getAdresse().getHausnummer();
			this.txtPLZErlaubnisbehoerde.Text = mErlaubnisbehoerde.getAdresse().getPlz();
			this.txtOrtErlaubnisbehoerde.Text = mErlaubnisbehoerde.getAdresse().getOrt();
			
			// Reached only if every getter returned normally; if one throws, the flag stays true
			// and later fillGUI calls return at once.
			updating = false;
		}

		#region Eventhandler		

		/// <summary>
		/// Each Validated handler writes one field into the data object and then refills every
		/// editor, so the panel always shows what the object holds after its setter ran.
		/// </summary>
		private void txtNameErlaubnisbehoerde_Validated(object sender, EventArgs e)
		{
			this.mErlaubnisbehoerde.setName(this.txtNameErlaubnisbehoerde.Text);
			this.fillGUI();
		}

		private void txtPostfachErlaubnisbehoerde_Validated(object sender, EventArgs e)
		{
			this.mErlaubnisbehoerde.getAdresse().setPostfach(this.txtPostfachErlaubnisbehoerde.Text);
			this.fillGUI();
		}

		private void txtStrasseErlaubnisbehoerde_Validated(object sender, EventArgs e)
		{
			this.mErlaubnisbehoerde.getAdresse().setStrasse(this.txtStrasseErlaubnisbehoerde.Text);
			this.fillGUI();
		}

		private void txtHausnummerErlaubnisbehoerde_Validated(object sender, EventArgs e)
		{
			this.mErlaubnisbehoerde.getAdresse().setHausnummer(this.txtHausnummerErlaubnisbehoerde.Text);
			this.fillGUI();
		}

		private void txtPLZErlaubnisbehoerde_Validated(object sender, EventArgs e)
		{
			// The text is passed on as entered; the only limit applied in this control is the
			// MaxLength set in CustomInitialization.
			this.mErlaubnisbehoerde.getAdresse().setPlz(this.txtPLZErlaubnisbehoerde.Text);
			this.fillGUI();
		}

		private void txtOrtErlaubnisbehoerde_Validated(object sender, EventArgs e)
		{
			this.mErlaubnisbehoerde.getAdresse().setOrt(this.txtOrtErlaubnisbehoerde.Text);
			this.fillGUI();
		}

		#endregion

		#region Vom Windows Form Designer generierter Code
		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// components is not assigned in InitializeComponent, so the null check matters and the
			// base class does the remaining cleanup.
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary>
		/// The Validated subscriptions here connect each editor to its handler; the TabIndex values
		/// 1 to 6 give the tab order name, postbox, street, house number, postcode, town.
		/// </summary>
		private void InitializeComponent()
		{
			this.grpZustaendigeErlaubnisbehoerde = new Infragistics.Win.Misc.UltraGroupBox();
			this.lblPflichteingabeHinweis = new Infragistics.Win.Misc.UltraLabel();
			this.lblPLZErlaubnisbehoerdeStern = new Infragistics.Win.Misc.UltraLabel();
			this.lblStrasseErlaubnisbehoerdeStern = new Infragistics.Win.Misc.UltraLabel();
			this.lblNameErlaubnisbehoerdeStern = new Infragistics.Win.Misc.UltraLabel();
			this.lblPostfachErlaubnisbehoerde = new Infragistics.Win.Misc.UltraLabel();
			this.txtPostfachErlaubnisbehoerde = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.lblOrtErlaubnisbehoerde = new Infragistics.Win.Misc.UltraLabel();
			this.txtOrtErlaubnisbehoerde = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.lblPLZErlaubnisbehoerde = new Infragistics.Win.Misc.UltraLabel();
			this.txtPLZErlaubnisbehoerde = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.txtHausnummerErlaubnisbehoerde = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.lblStrasseErlaubnisbehoerde = new Infragistics.Win.Misc.UltraLabel();
			this.txtStrasseErlaubnisbehoerde = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.lblNameErlaubnisbehoerde = new Infragistics.Win.Misc.UltraLabel();
			this.txtNameErlaubnisbehoerde = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.grpZustaendigeErlaubnisbehoerde.SuspendLayout();
			this.SuspendLayout();
			// 
			// grpZustaendigeErlaubnisbehoerde
			// 
			this.grpZustaendigeErlaubnisbehoerde.Controls.Add(this.lblPflichteingabeHinweis);
			this.grpZustaendigeErlaubnisbehoerde.Controls.Add(this.lblPLZErlaubnisbehoerdeStern);
			this.grpZustaendigeErlaubnisbehoerde.Controls.Add(this.lblStrasseErlaubnisbehoerdeStern);
			this.grpZustaendigeErlaubnisbehoerde.Controls.Add(this.lblNameErlaubnisbehoerdeStern);
			this.grpZustaendigeErlaubnisbehoerde.Controls.Add(this.lblPostfachErlaubnisbehoerde);
			this.grpZustaendigeErlaubnisbehoerde.Controls.Add(this.txtPostfachErlaubnisbehoerde);
			this.grpZustaendigeErlaubnisbehoerde.Controls.Add(this.lblOrtErlaubnisbehoerde);
			this.grpZustaendigeErlaubnisbehoerde.Controls.Add(this.txtOrtErlaubnisbehoerde);
			this.grpZustaendigeErlaubnisbehoerde.Controls.Add(this.lblPLZErlaubnisbehoerde);
			this.grpZustaendigeErlaubnisbehoerde.Controls.Add(this.txtPLZErlaubnisbehoerde);
			this.grpZustaendigeErlaubnisbehoerde.Controls.Add(this.txtHausnummerErlaubnisbehoerde);
			this.grpZustaendigeErlaubnisbehoerde.Controls.Add(this.lblStrasseErlaubnisbehoerde);
			this.grpZustaendigeErlaubnisbehoerde.Controls.Add(this.txtStrasseErlaubnisbehoerde);
			this.grpZustaendigeErlaubnisbehoerde.Controls.Add(this.lblNameErlaubnisbehoerde);
			this.grpZustaendigeErlaubnisbehoerde.Controls.Add(this.txtNameErlaubnisbehoerde);
			this.grpZustaendigeErlaubnisbehoerde.Location = new System.Drawing.Point(18, 3);
			this.grpZustaendigeErlaubnisbehoerde.Name = "grpZustaendigeErlaubnisbehoerde";
			this.grpZustaendigeErlaubnisbehoerde.Size = new System.Drawing.Size(500, 167);
			this.grpZustaendigeErlaubnisbehoerde.TabIndex = 0;
			this.grpZustaendigeErlaubnisbehoerde.TabStop = false;
			this.grpZustaendigeErlaubnisbehoerde.Text = "Zuständige Erlaubnisbehörde";
			// 
			// lblPflichteingabeHinweis
			// 
			this.lblPflichteingabeHinweis.Location = new System.Drawing.Point(18, 139);
			this.lblPflichteingabeHinweis.Name = "lblPflichteingabeHinweis";
			this.lblPflichteingabeHinweis.Size = new System.Drawing.Size(472, 21);
			this.lblPflichteingabeHinweis.TabIndex = 42;
			this.lblPflichteingabeHinweis.Text = "Die mit * gekennzeichneten Zeilen sind Pflichteingaben für Erstinformationen";
			// 
			// lblPLZErlaubnisbehoerdeStern
			// 
			this.lblPLZErlaubnisbehoerdeStern.Location = new System.Drawing.Point(484, 113);
			this.lblPLZErlaubnisbehoerdeStern.Name = "lblPLZErlaubnisbehoerdeStern";
			this.lblPLZErlaubnisbehoerdeStern.Size = new System.Drawing.Size(10, 21);
			this.lblPLZErlaubnisbehoerdeStern.TabIndex = 39;
			this.lblPLZErlaubnisbehoerdeStern.Text = "*";
			// 
			// lblStrasseErlaubnisbehoerdeStern
			// 
			this.lblStrasseErlaubnisbehoerdeStern.Location = new System.Drawing.Point(484, 87);
			this.lblStrasseErlaubnisbehoerdeStern.Name = "lblStrasseErlaubnisbehoerdeStern";
			this.lblStrasseErlaubnisbehoerdeStern.Size = new System.Drawing.Size(10, 21);
			this.lblStrasseErlaubnisbehoerdeStern.TabIndex = 38;
			this.lblStrasseErlaubnisbehoerdeStern.Text = "*";
			// 
			// lblNameErlaubnisbehoerdeStern
			// 
			this.lblNameErlaubnisbehoerdeStern.Location = new System.Drawing.Point(484, 36);
			this.lblNameErlaubnisbehoerdeStern.Name = "lblNameErlaubnisbehoerdeStern";
			this.lblNameErlaubnisbehoerdeStern.Size = new System.Drawing.Size(10, 21);
			this.lblNameErlaubnisbehoerdeStern.TabIndex = 36;
			this.lblNameErlaubnisbehoerdeStern.Text = "*";
			// 
			// lblPostfachErlaubnisbehoerde
			// 
			this.lblPostfachErlaubnisbehoerde.AutoSize = true;
			this.lblPostfachErlaubnisbehoerde.Location = new System.Drawing.Point(18, 64);
			this.lblPostfachErlaubnisbehoerde.Name = "lblPostfachErlaubnisbehoerde";
			this.lblPostfachErlaubnisbehoerde.Size = new System.Drawing.Size(49, 13);
			this.lblPostfachErlaubnisbehoerde.TabIndex = 28;
			this.lblPostfachErlaubnisbehoerde.Text = "Postfach";
			// 
			// txtPostfachErlaubnisbehoerde
			// 
			this.txtPostfachErlaubnisbehoerde.Location = new System.Drawing.Point(172, 61);
			this.txtPostfachErlaubnisbehoerde.Name = "txtPostfachErlaubnisbehoerde";
			this.txtPostfachErlaubnisbehoerde.Size = new System.Drawing.Size(310, 20);
			this.txtPostfachErlaubnisbehoerde.TabIndex = 2;
			this.txtPostfachErlaubnisbehoerde.Validated += new System.EventHandler(this.txtPostfachErlaubnisbehoerde_Validated);
			// 
			// lblOrtErlaubnisbehoerde
			// 
			this.lblOrtErlaubnisbehoerde.AutoSize = true;
			this.lblOrtErlaubnisbehoerde.Location = new System.Drawing.Point(247, 116);
			this.lblOrtErlaubnisbehoerde.Name = "lblOrtErlaubnisbehoerde";
			this.lblOrtErlaubnisbehoerde.Size = new System.Drawing.Size(21, 13);
			this.lblOrtErlaubnisbehoerde.TabIndex = 26;
			this.lblOrtErlaubnisbehoerde.Text = "Ort";
			// 
			// txtOrtErlaubnisbehoerde
			// 
			this.txtOrtErlaubnisbehoerde.Location = new System.Drawing.Point(276, 113);
			this.txtOrtErlaubnisbehoerde.Name = "txtOrtErlaubnisbehoerde";
			this.txtOrtErlaubnisbehoerde.Size = new System.Drawing.Size(206, 20);
			this.txtOrtErlaubnisbehoerde.TabIndex = 6;
			this.txtOrtErlaubnisbehoerde.Validated += new System.EventHandler(this.txtOrtErlaubnisbehoerde_Validated);
			// 
			// lblPLZErlaubnisbehoerde
			// 
			this.lblPLZErlaubnisbehoerde.AutoSize = true;
			this.lblPLZErlaubnisbehoerde.Location = new System.Drawing.Point(18, 116);
			this.lblPLZErlaubnisbehoerde.Name = "lblPLZErlaubnisbehoerde";
			this.lblPLZErlaubnisbehoerde.Size = new System.Drawing.Size(27, 13);
			this.lblPLZErlaubnisbehoerde.TabIndex = 25;
			this.lblPLZErlaubnisbehoerde.Text = "PLZ";
			// 
			// txtPLZErlaubnisbehoerde
			// 
			this.txtPLZErlaubnisbehoerde.Location = new System.Drawing.Point(172, 113);
			this.txtPLZErlaubnisbehoerde.Name = "txtPLZErlaubnisbehoerde";
			this.txtPLZErlaubnisbehoerde.Size = new System.Drawing.Size(69, 20);
			this.txtPLZErlaubnisbehoerde.TabIndex = 5;
			this.txtPLZErlaubnisbehoerde.Validated += new System.EventHandler(this.txtPLZErlaubnisbehoerde_Validated);
			// 
			// txtHausnummerErlaubnisbehoerde
			// 
			this.txtHausnummerErlaubnisbehoerde.Location = new System.Drawing.Point(436, 87);
			this.txtHausnummerErlaubnisbehoerde.Name = "txtHausnummerErlaubnisbehoerde";
			this.txtHausnummerErlaubnisbehoerde.Size = new System.Drawing.Size(46, 20);
			this.txtHausnummerErlaubnisbehoerde.TabIndex = 4;
			this.txtHausnummerErlaubnisbehoerde.Validated += new System.EventHandler(this.txtHausnummerErlaubnisbehoerde_Validated);
			// 
			// lblStrasseErlaubnisbehoerde
			// 
			this.lblStrasseErlaubnisbehoerde.AutoSize = true;
			this.lblStrasseErlaubnisbehoerde.Location = new System.Drawing.Point(18, 90);
			this.lblStrasseErlaubnisbehoerde.Name = "lblStrasseErlaubnisbehoerde";
			this.lblStrasseErlaubnisbehoerde.Size = new System.Drawing.Size(58, 13);
			this.lblStrasseErlaubnisbehoerde.TabIndex = 24;
			this.lblStrasseErlaubnisbehoerde.Text = "Straße, Nr.";
			// 
			// txtStrasseErlaubnisbehoerde
			// 
			this.txtStrasseErlaubnisbehoerde.Location = new System.Drawing.Point(172, 87);
			this.txtStrasseErlaubnisbehoerde.Name = "txtStrasseErlaubnisbehoerde";
			this.txtStrasseErlaubnisbehoerde.Size = new System.Drawing.Size(256, 20);
			this.txtStrasseErlaubnisbehoerde.TabIndex = 3;
			this.txtStrasseErlaubnisbehoerde.Validated += new System.EventHandler(this.txtStrasseErlaubnisbehoerde_Validated);
			// 
			// lblNameErlaubnisbehoerde
			// 
			this.lblNameErlaubnisbehoerde.AutoSize = true;
			this.lblNameErlaubnisbehoerde.Location = new System.Drawing.Point(18, 39);
			this.lblNameErlaubnisbehoerde.Name = "lblNameErlaubnisbehoerde";
			this.lblNameErlaubnisbehoerde.Size = new System.Drawing.Size(35, 13);
			this.lblNameErlaubnisbehoerde.TabIndex = 21;
			this.lblNameErlaubnisbehoerde.Text = "Name";
			// 
			// txtNameErlaubnisbehoerde
			// 
			this.txtNameErlaubnisbehoerde.Location = new System.Drawing.Point(172, 36);
			this.txtNameErlaubnisbehoerde.Name = "txtNameErlaubnisbehoerde";
			this.txtNameErlaubnisbehoerde.Size = new System.Drawing.Size(310, 20);
			this.txtNameErlaubnisbehoerde.TabIndex = 1;
			this.txtNameErlaubnisbehoerde.Validated += new System.EventHandler(this.txtNameErlaubnisbehoerde_Validated);
			// 
			// EingabeErlaubnisbehoerde
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.Controls.Add(this.grpZustaendigeErlaubnisbehoerde);
			this.Name = "EingabeErlaubnisbehoerde";
			this.Padding = new System.Windows.Forms.Padding(15, 0, 15, 0);
			this.Size = new System.Drawing.Size(526, 178);
			this.grpZustaendigeErlaubnisbehoerde.ResumeLayout(false);
			this.grpZustaendigeErlaubnisbehoerde.PerformLayout();
			this.ResumeLayout(false);

		}
		#endregion
		#endregion
	}
}
