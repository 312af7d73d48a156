/*
 * A WinForms user control that shows the rate values of a WohnRiesterParameter in percentage
 * inputs, grouped as Bausparvertrag and Bankdarlehen, and writes user edits back. Assigning the
 * parameter fills every input through fillGUI. Each input's Validated handler passes its value to
 * the matching setter and then calls fillGUI again, so all inputs show what the parameter returns
 * after the change. The updating flag stops fillGUI from running again while it is already
 * assigning values.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using Common_Core.Model.Basisdaten;
using Common_UI.ApplicationImplementation.Base;
using Common_Base.Application;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.Misc;

namespace Common_UI.Einstellungen.WohnRiester
{
	/// <summary>
	/// Summary description for WohnRiester.
	/// </summary>
	public class WohnRiester : UIBasisControl
	{
		/// <summary>
		/// The handlers call setters on this object without a null check, so it must be assigned
		/// before any input is validated.
		/// </summary>
		private WohnRiesterParameter      mWohnRiesterParameter = null;
		/// <summary>
		/// True only while fillGUI is copying values into the inputs.
		/// </summary>
		private bool                      updating              = false;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components;
		private Infragistics.Win.Misc.UltraGroupBox grpBausparvertrag;
		private Infragistics.Win.Misc.UltraGroupBox grpBankldarlehen;
        protected Components.Input.PercentageInput neZinsAnsparphaseBausparvertrag;
        protected UltraLabel lblZinsAnsparphaseBausparvertrag;
        protected UltraLabel lblZinsDarlehensphaseBausparvertrag;
        protected Components.Input.PercentageInput neZinsDarlehensphaseBausparvertrag;
        protected UltraLabel lblQuoteBausparabschlussgebuehr;
        protected Components.Input.PercentageInput neQuoteBausparabschlussgebuehr;
        protected UltraLabel lblMindestZuteilungsQuote;
        protected Components.Input.PercentageInput neMindestZuteilungsQuote;
        protected UltraLabel lblZinsBankdarlehen;
        protected Common_UI.Components.Input.PercentageInput neZinsBankdarlehen;

		public WohnRiester()
		{
			// This call is required by the Windows.Forms Designer.
			this.InitializeComponent();
			this.registerKeyEventHandler(this);
      AppContextProvider.getApplicationContext();
		}

		/// <summary>
		/// The WohnRiester parameter provider
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public WohnRiesterParameter WohnRiesterParameter
		{
			get { return this.mWohnRiesterParameter; }
      set 
      {
        // A null assignment is ignored, so the previous parameter and the values on screen stay as
        // they were.
        if (value == null) { return; }
        this.mWohnRiesterParameter = value; 
        this.fillGUI();
      }
		}

		/// <summary>
		/// Fill in all GUI elements.
		/// </summary>
		public override void fillGUI()
		{
      // Returns early when a fill is already running or when the control is hosted in the
      // designer.
      if (this.updating || this.DesignMode) return;
			this.updating = true;

      neZinsAnsparphaseBausparvertrag.Value = this.WohnRiesterParameter.getZinsAnsparphaseBausparvertrag();
      neMindestZuteilungsQuote.Value = this.WohnRiesterParameter.getMindestZuteilungsQuote();
      neQuoteBausparabschlussgebuehr.Value = this.WohnRiesterParameter.getQuoteBausparabschlussgebuehr();
      neZinsDarlehensphaseBausparvertrag.Value = this.WohnRiesterParameter.getZinsDarlehensphaseBausparvertrag();
      neZinsBankdarlehen.Value = this.WohnRiesterParameter.getZinsBankdarlehen();

			this.updating = false;
		}


    private void neZinsAnsparphaseBausparvertrag_Validated(object sender, EventArgs e)
    {
      this.WohnRiesterParameter.setZinsAnsparphaseBausparvertrag((decimal)neZinsAnsparphaseBausparvertrag.Value);
      // Refilling after the set makes the input show the value the parameter returns, rather than
      // the raw text the user typed.
      this.fillGUI();
    }

    private void neMindestZuteilungsQuote_Validated(object sender, EventArgs e)
    {
      decimal mindestZuteilungsQuote = (decimal)neMindestZuteilungsQuote.Value;
      // Enforces a lower bound of 0.2 before storing. For example, entering 0.1 stores 0.2, and
      // the fillGUI call below then shows 0.2. Values of 0.2 or more pass through unchanged, up to
      // the input's MaxValue of 100.
      if (mindestZuteilungsQuote < 0.2M) { mindestZuteilungsQuote = 0.2M; }
      this.WohnRiesterParameter.setMindestZuteilungsQuote(mindestZuteilungsQuote);
      this.fillGUI();
    }

    private void neQuoteBausparabschlussgebuehr_Validated(object sender, EventArgs e)
    {
      this.WohnRiesterParameter.setQuoteBausparabschlussgebuehr((decimal)neQuoteBausparabschlussgebuehr.Value);
      this.fillGUI();
    }

    private void neZinsDarlehensphaseBausparvertrag_Validated(object sender, EventArgs e)
    {
      this.WohnRiesterParameter.setZinsDarlehensphaseBausparvertrag((decimal)neZinsDarlehensphaseBausparvertrag.Value);
      this.fillGUI();
    }

    private void neZinsBankdarlehen_Validated(object sender, EventArgs e)
    {
      this.WohnRiesterParameter.setZinsBankdarlehen((decimal)neZinsBankdarlehen.Value);
      this.fillGUI();
    }

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				// InitializeComponent never assigns components, so it stays null here and only the
				// base class disposes the child controls.
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.grpBausparvertrag = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblZinsDarlehensphaseBausparvertrag = new Infragistics.Win.Misc.UltraLabel();
            this.neZinsDarlehensphaseBausparvertrag = new Common_UI.Components.Input.PercentageInput();
            this.lblQuoteBausparabschlussgebuehr = new Infragistics.Win.Misc.UltraLabel();
            this.neQuoteBausparabschlussgebuehr = new Common_UI.Components.Input.PercentageInput();
            this.lblMindestZuteilungsQuote = new Infragistics.Win.Misc.UltraLabel();
            this.neMindestZuteilungsQuote = new Common_UI.Components.Input.PercentageInput();
            this.lblZinsAnsparphaseBausparvertrag = new Infragistics.Win.Misc.UltraLabel();
            this.neZinsAnsparphaseBausparvertrag = new Common_UI.Components.Input.PercentageInput();
            this.grpBankldarlehen = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblZinsBankdarlehen = new Infragistics.Win.Misc.UltraLabel();
            this.neZinsBankdarlehen = new Common_UI.Components.Input.PercentageInput();
            this.grpBausparvertrag.SuspendLayout();
            this.grpBankldarlehen.SuspendLayout();
            this.SuspendLayout();
            // 
            // grpBausparvertrag
            // 
            this.grpBausparvertrag.Controls.Add(this.lblZinsDarlehensphaseBausparvertrag);
            this.grpBausparvertrag.Controls.Add(this.neZinsDarlehensphaseBausparvertrag);
            this.grpBausparvertrag.Controls.Add(this.lblQuoteBausparabschlussgebuehr);
            this.grpBausparvertrag.Controls.Add(this.neQuoteBausparabschlussgebuehr);
            this.grpBausparvertrag.Controls.Add(this.lblMindestZuteilungsQuote);
            this.grpBausparvertrag.Controls.Add(this.neMindestZuteilungsQuote);
            this.grpBausparvertrag.Controls.Add(this.lblZinsAnsparphaseBausparvertrag);
            this.grpBausparvertrag.Controls.Add(this.neZinsAnsparphaseBausparvertrag);
            this.grpBausparvertrag.Location = new System.Drawing.Point(12, 12);
            this.grpBausparvertrag.Name = "grpBausparvertrag";
            this.grpBausparvertrag.Size = new System.Drawing.Size(395, 144);
            this.grpBausparvertrag.TabIndex = 0;
            this.grpBausparvertrag.TabStop = false;
            this.grpBausparvertrag.Text = "Bausparvertrag";
            // 
            // lblZinsDarlehensphaseBausparvertrag
            // 
            this.lblZinsDarlehensphaseBausparvertrag.Location = new System.Drawing.Point(15, 103);
            this.lblZinsDarlehensphaseBausparvertrag.Name = "lblZinsDarlehensphaseBausparvertrag";
            this.lblZinsDarlehensphaseBausparvertrag.Size = new System.Drawing.Size(282, 22);
            this.lblZinsDarlehensphaseBausparvertrag.TabIndex = 31;
            this.lblZinsDarlehensphaseBausparvertrag.Text = "Darlehenszins p.a.";
            // 
            // neZinsDarlehensphaseBausparvertrag
            // 
            this.neZinsDarlehensphaseBausparvertrag.Location = new System.Drawing.Point(304, 103);
            this.neZinsDarlehensphaseBausparvertrag.Margin = new System.Windows.Forms.Padding(0);
            this.neZinsDarlehensphaseBausparvertrag.MaxValue = 100;
            this.neZinsDarlehensphaseBausparvertrag.MinValue = -2147483648;
            this.neZinsDarlehensphaseBausparvertrag.Name = "neZinsDarlehensphaseBausparvertrag";
            this.neZinsDarlehensphaseBausparvertrag.ReadOnly = false;
            this.neZinsDarlehensphaseBausparvertrag.Size = new System.Drawing.Size(80, 22);
            this.neZinsDarlehensphaseBausparvertrag.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.neZinsDarlehensphaseBausparvertrag.TabIndex = 4;
            this.neZinsDarlehensphaseBausparvertrag.Value = 0M;
            this.neZinsDarlehensphaseBausparvertrag.Validated += new System.EventHandler(this.neZinsDarlehensphaseBausparvertrag_Validated);
            // 
            // lblQuoteBausparabschlussgebuehr
            // 
            this.lblQuoteBausparabschlussgebuehr.Location = new System.Drawing.Point(15, 77);
            this.lblQuoteBausparabschlussgebuehr.Name = "lblQuoteBausparabschlussgebuehr";
            this.lblQuoteBausparabschlussgebuehr.Size = new System.Drawing.Size(282, 22);
            this.lblQuoteBausparabschlussgebuehr.TabIndex = 29;
            this.lblQuoteBausparabschlussgebuehr.Text = "Abschlussgebühren in % der Bausparsumme";
            // 
            // neQuoteBausparabschlussgebuehr
            // 
            this.neQuoteBausparabschlussgebuehr.Location = new System.Drawing.Point(304, 77);
            this.neQuoteBausparabschlussgebuehr.Margin = new System.Windows.Forms.Padding(0);
            this.neQuoteBausparabschlussgebuehr.MaskInput = "nnn.nn\\%";
            this.neQuoteBausparabschlussgebuehr.MaxValue = 100;
            this.neQuoteBausparabschlussgebuehr.MinValue = -2147483648;
            this.neQuoteBausparabschlussgebuehr.Name = "neQuoteBausparabschlussgebuehr";
            this.neQuoteBausparabschlussgebuehr.ReadOnly = false;
            this.neQuoteBausparabschlussgebuehr.Size = new System.Drawing.Size(80, 22);
            this.neQuoteBausparabschlussgebuehr.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.neQuoteBausparabschlussgebuehr.TabIndex = 3;
            this.neQuoteBausparabschlussgebuehr.Value = 0M;
            this.neQuoteBausparabschlussgebuehr.Validated += new System.EventHandler(this.neQuoteBausparabschlussgebuehr_Validated);
            // 
            // lblMindestZuteilungsQuote
            // 
            this.lblMindestZuteilungsQuote.Location = new System.Drawing.Point(14, 51);
            this.lblMindestZuteilungsQuote.Name = "lblMindestZuteilungsQuote";
            this.lblMindestZuteilungsQuote.Size = new System.Drawing.Size(283, 22);
            this.lblMindestZuteilungsQuote.TabIndex = 27;
            this.lblMindestZuteilungsQuote.Text = "Mindestansparung in % der Bausparsumme";
            // 
            // neMindestZuteilungsQuote
            // 
            this.neMindestZuteilungsQuote.Location = new System.Drawing.Point(303, 51);
            this.neMindestZuteilungsQuote.Margin = new System.Windows.Forms.Padding(0);
            this.neMindestZuteilungsQuote.MaskInput = "nnn.nn\\%";
            this.neMindestZuteilungsQuote.MaxValue = 100;
            this.neMindestZuteilungsQuote.MinValue = -2147483648;
            this.neMindestZuteilungsQuote.Name = "neMindestZuteilungsQuote";
            this.neMindestZuteilungsQuote.ReadOnly = false;
            this.neMindestZuteilungsQuote.Size = new System.Drawing.Size(80, 22);
            this.neMindestZuteilungsQuote.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.neMindestZuteilungsQuote.TabIndex = 2;
            this.neMindestZuteilungsQuote.Value = 0M;
            this.neMindestZuteilungsQuote.Validated += new System.EventHandler(this.neMindestZuteilungsQuote_Validated);
            // 
            // lblZinsAnsparphaseBausparvertrag
            // 
            this.lblZinsAnsparphaseBausparvertrag.Location = new System.Drawing.Point(15, 25);
            this.lblZinsAnsparphaseBausparvertrag.Name = "lblZinsAnsparphaseBausparvertrag";
            this.lblZinsAnsparphaseBausparvertrag.Size = new System.Drawing.Size(282, 22);
            this.lblZinsAnsparphaseBausparvertrag.TabIndex = 25;
            this.lblZinsAnsparphaseBausparvertrag.Text = "Ansparzins p.a.";
            // 
            // neZinsAnsparphaseBausparvertrag
            // 
            this.neZinsAnsparphaseBausparvertrag.Location = new System.Drawing.Point(304, 25);
            this.neZinsAnsparphaseBausparvertrag.Margin = new System.Windows.Forms.Padding(0);
            this.neZinsAnsparphaseBausparvertrag.MaskInput = "nnn.nn\\%";
            this.neZinsAnsparphaseBausparvertrag.MaxValue = 100;
            this.neZinsAnsparphaseBausparvertrag.MinValue = -2147483648;
            this.neZinsAnsparphaseBausparvertrag.Name = "neZinsAnsparphaseBausparvertrag";
            this.neZinsAnsparphaseBausparvertrag.ReadOnly = false;
            this.neZinsAnsparphaseBausparvertrag.Size = new System.Drawing.Size(80, 22);
            this.neZinsAnsparphaseBausparvertrag.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.neZinsAnsparphaseBausparvertrag.TabIndex = 1;
            this.neZinsAnsparphaseBausparvertrag.Value = 0M;
            this.neZinsAnsparphaseBausparvertrag.Validated += new System.EventHandler(this.neZinsAnsparphaseBausparvertrag_Validated);
            // 
            // grpBankldarlehen
            // 
            this.grpBankldarlehen.Controls.Add(this.lblZinsBankdarlehen);
            this.grpBankldarlehen.Controls.Add(this.neZinsBankdarlehen);
            this.grpBankldarlehen.Location = new System.Drawing.Point(12, 166);
            this.grpBankldarlehen.Name = "grpBankldarlehen";
            this.grpBankldarlehen.Size = new System.Drawing.Size(395, 66);
            this.grpBankldarlehen.TabIndex = 5;
            this.grpBankldarlehen.TabStop = false;
            this.grpBankldarlehen.Text = "Bankdarlehen";
            // 
            // lblZinsBankdarlehen
            // 
            this.lblZinsBankdarlehen.Location = new System.Drawing.Point(15, 25);
            this.lblZinsBankdarlehen.Name = "lblZinsBankdarlehen";
            this.lblZinsBankdarlehen.Size = new System.Drawing.Size(282, 22);
            this.lblZinsBankdarlehen.TabIndex = 27;
            this.lblZinsBankdarlehen.Text = "Darlehenszins p.a.";
            // 
            // neZinsBankdarlehen
            // 
            this.neZinsBankdarlehen.Location = new System.Drawing.Point(304, 25);
            this.neZinsBankdarlehen.Margin = new System.Windows.Forms.Padding(0);
            this.neZinsBankdarlehen.MaskInput = "nnn.nn\\%";
            this.neZinsBankdarlehen.MaxValue = 100;
            this.neZinsBankdarlehen.MinValue = -2147483648;
            this.neZinsBankdarlehen.Name = "neZinsBankdarlehen";
            this.neZinsBankdarlehen.ReadOnly = false;
            this.neZinsBankdarlehen.Size = new System.Drawing.Size(80, 22);
            this.neZinsBankdarlehen.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.neZinsBankdarlehen.TabIndex = 5;
            this.neZinsBankdarlehen.Value = 0M;
            this.neZinsBankdarlehen.Validated += new System.EventHandler(this.neZinsBankdarlehen_Validated);
            // 
            // WohnRiester
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpBankldarlehen);
            this.Controls.Add(this.grpBausparvertrag);
            this.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F);
            this.Name = "WohnRiester";
            this.Size = new System.Drawing.Size(461, 283);
            this.grpBausparvertrag.ResumeLayout(false);
            this.grpBankldarlehen.ResumeLayout(false);
            this.ResumeLayout(false);

		}
		#endregion
	}
}
