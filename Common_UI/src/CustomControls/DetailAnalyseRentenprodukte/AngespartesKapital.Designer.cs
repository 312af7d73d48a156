using System;
using System.ComponentModel;
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationImplementation.Base;

namespace Common_UI.CustomControls.DetailAnalyseRentenprodukte
{
	public class AngespartesKapital : UIBasisControl
	{
		private VersorgungswegRente mVersorgungsweg;
		private IContainer components;
		protected Common_UI.Components.Input.CurrencyInput neZinsen;
		protected Common_UI.Components.Input.CurrencyInput neSteuerErsparnis;
		protected Common_UI.Components.Input.CurrencyInput neNettoBeitraege;
		protected Common_UI.Components.Input.CurrencyInput neAngespartesKapital;
		protected Infragistics.Win.Misc.UltraLabel lblFoerderung;
		protected Infragistics.Win.Misc.UltraLabel lblSteuerersparnis;
		protected Infragistics.Win.Misc.UltraLabel lblNettobeitrag;
		protected Infragistics.Win.Misc.UltraLabel label2;
		protected Infragistics.Win.Misc.UltraLabel label1;
		protected Common_UI.Components.Input.CurrencyInput neSonstigeFoerderung;
		protected Infragistics.Win.Misc.UltraPanel flowPanelLabels;
		protected Infragistics.Win.Misc.UltraLabel lblZinsen;
		private Infragistics.Win.Misc.UltraLabel lblArbeitgeberfoerderung;
		protected Common_UI.Components.Input.CurrencyInput neArbeitgeberfoerderung;
		private Infragistics.Win.Misc.UltraLabel lblBasisrente;
		private Infragistics.Win.Misc.UltraPanel pnlInteressentEhepartner;
		private System.Windows.Forms.RadioButton rdbGesamt;
		private Infragistics.Win.Misc.UltraLabel label4;
		private System.Windows.Forms.RadioButton rdbEhepartner;
		private System.Windows.Forms.RadioButton rdbInteressent;
		private Infragistics.Win.Misc.UltraPanel panel1;
		private Infragistics.Win.Misc.UltraPanel pnlNettobeitrag;
		private Infragistics.Win.Misc.UltraPanel pnlArbeitgeberfoerderung;
		private Infragistics.Win.Misc.UltraPanel pnlFoerderung;
		private Infragistics.Win.Misc.UltraPanel pnlSteuerersparnis;
		private Infragistics.Win.Misc.UltraPanel pnlZinsen;
		private Common_Base.Charting.PieChart3D.PieChart3DAngespartesKapital pieChart3DAngespartesKapital1;
		private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager2;
		private bool mShowLabelBasisrente = true;
		private bool mShowZinsen = true;
		private string mBasisrenteVorlage;

		public AngespartesKapital()
		{
			InitializeComponent();
			mBasisrenteVorlage = lblBasisrente.Text;
			setVisualStyle();
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public VersorgungswegRente Versorgungsweg
		{
			get { return mVersorgungsweg; }
			set
			{
				mVersorgungsweg = value;
				if (value != null)
					fillGUI();
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool ShowLabelBasisrente
		{
			get { return mShowLabelBasisrente; }
			set { mShowLabelBasisrente = value; }
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool ShowZinsen
		{
			get { return mShowZinsen; }
			set { mShowZinsen = value; }
		}

		public override void fillGUI()
		{
			if (DesignMode)
				return;

			getVIPASetting();
			IListJN<string> labels = new ListJN<string>();
			bool zeigeArbeitgeberfoerderung = false;
			if (mVersorgungsweg == null)
				return;

			neAngespartesKapital.Value = mVersorgungsweg.getAngespartesKapital();
			neNettoBeitraege.Value = mVersorgungsweg.getNettoBeitraege();
			neSteuerErsparnis.Value = mVersorgungsweg.getSteuerErsparnis();
			neZinsen.Value = mVersorgungsweg.getZinsen();
			pieChart3DAngespartesKapital1.Visible = mVersorgungsweg.getZinsen() >= 0m;
			pnlArbeitgeberfoerderung.Visible = false;
			decimal foerderungProzent = mVersorgungsweg.getSonstigeFoerderung();
			lblBasisrente.Visible = false;
			pnlInteressentEhepartner.Visible = false;
			pnlZinsen.Visible = ShowZinsen;
			decimal nettoBeitraegeProzent = mVersorgungsweg.getNettoBeitraegeProzent();
			decimal zinsenProzent = mVersorgungsweg.getZinsenProzent();
			decimal steuerErsparnisProzent = mVersorgungsweg.getSteuerErsparnisProzent();
			decimal arbeitgeberFoerderungProzent = mVersorgungsweg.getArbeitgeberFoerderungProzent();
			lblZinsen.Text = "Erträge";
			label1.Text = "Angespartes Kapital bis Ende der Ansparphase";
			rdbGesamt.Enabled = true;
			rdbInteressent.Enabled = true;
			rdbEhepartner.Enabled = true;

			switch (mVersorgungsweg.getRententyp())
			{
				case Rententyp.Basisrente:
					lblBasisrente.Visible = ShowLabelBasisrente;
					pnlFoerderung.Visible = false;
					lblBasisrente.Text = string.Format(mBasisrenteVorlage, mVersorgungsweg.getProduktDruckName());
					break;
				case Rententyp.PrivateRente:
					pnlFoerderung.Visible = false;
					break;
				case Rententyp.Direktversicherung:
				case Rententyp.Pensionskasse:
				case Rententyp.Pensionsfonds:
				case Rententyp.Unterstuetzungskasse:
				case Rententyp.Direktzusage:
					pnlFoerderung.Visible = true;
					lblFoerderung.Text = "SozV-Ersparnis";
					if (Kunde.isVerheiratet())
					{
						if (!Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI) &&
						    Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
						{
							rdbGesamt.Enabled = false;
							rdbInteressent.Enabled = false;
							rdbEhepartner.Checked = true;
						}
						if (!Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
						{
							rdbGesamt.Enabled = false;
							rdbEhepartner.Enabled = false;
							rdbInteressent.Checked = true;
						}

						if (rdbInteressent.Checked)
						{
							neAngespartesKapital.Value = mVersorgungsweg.getAngespartesKapitalVI();
							neNettoBeitraege.Value = mVersorgungsweg.getNettoBeitraegeVI();
							neSteuerErsparnis.Value = mVersorgungsweg.getSteuerErsparnisVI();
							neZinsen.Value = mVersorgungsweg.getZinsenVI();
							pieChart3DAngespartesKapital1.Visible = mVersorgungsweg.getZinsenVI() >= 0m;
							zeigeArbeitgeberfoerderung = true;
							pnlArbeitgeberfoerderung.Visible = true;
							neSonstigeFoerderung.Value = mVersorgungsweg.getSummeSozialVersicherungsersparnisVI();
							neArbeitgeberfoerderung.Value = mVersorgungsweg.getSummeArbeitgeberFoerderungVI();
							foerderungProzent = mVersorgungsweg.getSozialVersicherungsersparnisProzentVI();
							nettoBeitraegeProzent = mVersorgungsweg.getNettoBeitraegeProzentVI();
							zinsenProzent = mVersorgungsweg.getZinsenProzentVI();
							steuerErsparnisProzent = mVersorgungsweg.getSteuerErsparnisProzentVI();
							arbeitgeberFoerderungProzent = mVersorgungsweg.getArbeitgeberFoerderungProzentVI();
						}
						else if (rdbEhepartner.Checked)
						{
							neAngespartesKapital.Value = mVersorgungsweg.getAngespartesKapitalPA();
							neNettoBeitraege.Value = mVersorgungsweg.getNettoBeitraegePA();
							neSteuerErsparnis.Value = mVersorgungsweg.getSteuerErsparnisPA();
							neZinsen.Value = mVersorgungsweg.getZinsenPA();
							pieChart3DAngespartesKapital1.Visible = mVersorgungsweg.getZinsenPA() >= 0m;
							zeigeArbeitgeberfoerderung = true;
							pnlArbeitgeberfoerderung.Visible = true;
							neSonstigeFoerderung.Value = mVersorgungsweg.getSummeSozialVersicherungsersparnisPA();
							neArbeitgeberfoerderung.Value = mVersorgungsweg.getSummeArbeitgeberFoerderungPA();
							foerderungProzent = mVersorgungsweg.getSozialVersicherungsersparnisProzentPA();
							nettoBeitraegeProzent = mVersorgungsweg.getNettoBeitraegeProzentPA();
							zinsenProzent = mVersorgungsweg.getZinsenProzentPA();
							steuerErsparnisProzent = mVersorgungsweg.getSteuerErsparnisProzentPA();
							arbeitgeberFoerderungProzent = mVersorgungsweg.getArbeitgeberFoerderungProzentPA();
						}
						else
						{
							neAngespartesKapital.Value = mVersorgungsweg.getAngespartesKapital();
							neNettoBeitraege.Value = mVersorgungsweg.getNettoBeitraege();
							neSteuerErsparnis.Value = mVersorgungsweg.getSteuerErsparnis();
							neZinsen.Value = mVersorgungsweg.getZinsen();
							pieChart3DAngespartesKapital1.Visible = mVersorgungsweg.getZinsen() >= 0m;
							zeigeArbeitgeberfoerderung = true;
							pnlArbeitgeberfoerderung.Visible = true;
							neSonstigeFoerderung.Value = mVersorgungsweg.getSummeSozialVersicherungsersparnis();
							neArbeitgeberfoerderung.Value = mVersorgungsweg.getSummeArbeitgeberFoerderung();
							foerderungProzent = mVersorgungsweg.getSozialVersicherungsersparnisProzent();
							nettoBeitraegeProzent = mVersorgungsweg.getNettoBeitraegeProzent();
							zinsenProzent = mVersorgungsweg.getZinsenProzent();
							steuerErsparnisProzent = mVersorgungsweg.getSteuerErsparnisProzent();
							arbeitgeberFoerderungProzent = mVersorgungsweg.getArbeitgeberFoerderungProzent();
						}
						pnlInteressentEhepartner.Visible = true;
					}
					else
					{
						zeigeArbeitgeberfoerderung = true;
						pnlArbeitgeberfoerderung.Visible = true;
						neSonstigeFoerderung.Value = mVersorgungsweg.getSummeSozialVersicherungsersparnis();
						neArbeitgeberfoerderung.Value = mVersorgungsweg.getSummeArbeitgeberFoerderung();
						foerderungProzent = mVersorgungsweg.getSozialVersicherungsersparnisProzent();
					}
					break;
				case Rententyp.Riesterrente:
					pnlFoerderung.Visible = true;
					lblFoerderung.Text = "Zulagen";
					if (Kunde.isVerheiratet())
					{
						if (rdbInteressent.Checked)
						{
							neAngespartesKapital.Value = mVersorgungsweg.getAngespartesKapitalVI();
							neNettoBeitraege.Value = mVersorgungsweg.getNettoBeitraegeVI();
							neSteuerErsparnis.Value = mVersorgungsweg.getSteuerErsparnisVI();
							neZinsen.Value = mVersorgungsweg.getZinsenVI();
							pieChart3DAngespartesKapital1.Visible = mVersorgungsweg.getZinsenVI() >= 0m;
							neSonstigeFoerderung.Value = mVersorgungsweg.getSummeSonstigeFoerderungVI();
							nettoBeitraegeProzent = mVersorgungsweg.getNettoBeitraegeProzentVI();
							zinsenProzent = mVersorgungsweg.getZinsenProzentVI();
							steuerErsparnisProzent = mVersorgungsweg.getSteuerErsparnisProzentVI();
							foerderungProzent = mVersorgungsweg.getSonstigeFoerderungVI();
						}
						else if (rdbEhepartner.Checked)
						{
							neAngespartesKapital.Value = mVersorgungsweg.getAngespartesKapitalPA();
							neNettoBeitraege.Value = mVersorgungsweg.getNettoBeitraegePA();
							neSteuerErsparnis.Value = mVersorgungsweg.getSteuerErsparnisPA();
							neZinsen.Value = mVersorgungsweg.getZinsenPA();
							pieChart3DAngespartesKapital1.Visible = mVersorgungsweg.getZinsenPA() >= 0m;
							neSonstigeFoerderung.Value = mVersorgungsweg.getSummeSonstigeFoerderungPA();
							nettoBeitraegeProzent = mVersorgungsweg.getNettoBeitraegeProzentPA();
							zinsenProzent = mVersorgungsweg.getZinsenProzentPA();
							steuerErsparnisProzent = mVersorgungsweg.getSteuerErsparnisProzentPA();
							foerderungProzent = mVersorgungsweg.getSonstigeFoerderungPA();
						}
						else
						{
							neAngespartesKapital.Value = mVersorgungsweg.getAngespartesKapital();
							neNettoBeitraege.Value = mVersorgungsweg.getNettoBeitraege();
							neSteuerErsparnis.Value = mVersorgungsweg.getSteuerErsparnis();
							neZinsen.Value = mVersorgungsweg.getZinsen();
							pieChart3DAngespartesKapital1.Visible = mVersorgungsweg.getZinsen() >= 0m;
							neSonstigeFoerderung.Value = mVersorgungsweg.getSummeSonstigeFoerderung();
							nettoBeitraegeProzent = mVersorgungsweg.getNettoBeitraegeProzent();
							zinsenProzent = mVersorgungsweg.getZinsenProzent();
							steuerErsparnisProzent = mVersorgungsweg.getSteuerErsparnisProzent();
							foerderungProzent = mVersorgungsweg.getSonstigeFoerderung();
						}
						pnlInteressentEhepartner.Visible = true;
					}
					else
					{
						neSonstigeFoerderung.Value = mVersorgungsweg.getSummeSonstigeFoerderung();
					}
					break;
				case Rententyp.InvestmentFonds:
				case Rententyp.Banksparplan:
				case Rententyp.Bausparvertrag:
				case Rententyp.Tagesgeld:
					pnlFoerderung.Visible = false;
					label1.Text = "Angespartes Kapital (nach Abgeltungsteuer)";
					lblZinsen.Text = "Erträge (nach Steuern)";
					break;
			}

			labels.add("Nettobeiträge");
			if (mVersorgungsweg is VersorgungswegInvestmendFonds)
				labels.add("Erträge (nach Steuern)");
			else
				labels.add("Erträge");
			labels.add("Steuerersparnis");
			labels.add(lblFoerderung.Text);
			labels.add("AG-Förderung");
			pieChart3DAngespartesKapital1.setData(nettoBeitraegeProzent, zinsenProzent, steuerErsparnisProzent, foerderungProzent, labels, arbeitgeberFoerderungProzent, zeigeArbeitgeberfoerderung, ShowZinsen);
			pieChart3DAngespartesKapital1.setChart();
		}

		private void rdbInteressent_CheckedChanged(object sender, EventArgs e)
		{
			setVIPASetting();
			fillGUI();
		}

		private void rdbEhepartner_CheckedChanged(object sender, EventArgs e)
		{
			setVIPASetting();
			fillGUI();
		}

		private void rdbGesamt_CheckedChanged(object sender, EventArgs e)
		{
			setVIPASetting();
			fillGUI();
		}

		private void setVIPASetting()
		{
			for (Control parent = Parent; parent != null; parent = parent.Parent)
			{
				DetailAnalysen detailAnalysen = parent as DetailAnalysen;
				if (detailAnalysen != null)
				{
					if (rdbInteressent.Checked)
						detailAnalysen.ShowVIPA = VIPA.VI;
					else if (rdbEhepartner.Checked)
						detailAnalysen.ShowVIPA = VIPA.PA;
					else
						detailAnalysen.ShowVIPA = VIPA.Gesamt;
					return;
				}
			}
		}

		private void getVIPASetting()
		{
			for (Control parent = Parent; parent != null; parent = parent.Parent)
			{
				DetailAnalysen detailAnalysen = parent as DetailAnalysen;
				if (detailAnalysen != null)
				{
					if (detailAnalysen.ShowVIPA == VIPA.VI)
						rdbInteressent.Checked = true;
					else if (detailAnalysen.ShowVIPA == VIPA.PA)
						rdbEhepartner.Checked = true;
					else
						rdbGesamt.Checked = true;
					return;
				}
			}
		}

		#region Designer
		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				if (components != null)
					components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Vom Komponenten-Designer generierter Code

		/// <summary>
		/// Erforderliche Methode für die Designerunterstützung. 
		/// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
		/// </summary>
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement1 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            this.neZinsen = new Common_UI.Components.Input.CurrencyInput();
            this.neSteuerErsparnis = new Common_UI.Components.Input.CurrencyInput();
            this.neNettoBeitraege = new Common_UI.Components.Input.CurrencyInput();
            this.neAngespartesKapital = new Common_UI.Components.Input.CurrencyInput();
            this.lblFoerderung = new Infragistics.Win.Misc.UltraLabel();
            this.lblSteuerersparnis = new Infragistics.Win.Misc.UltraLabel();
            this.lblNettobeitrag = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.neArbeitgeberfoerderung = new Common_UI.Components.Input.CurrencyInput();
            this.neSonstigeFoerderung = new Common_UI.Components.Input.CurrencyInput();
            this.flowPanelLabels = new Infragistics.Win.Misc.UltraPanel();
            this.pnlNettobeitrag = new Infragistics.Win.Misc.UltraPanel();
            this.pnlArbeitgeberfoerderung = new Infragistics.Win.Misc.UltraPanel();
            this.lblArbeitgeberfoerderung = new Infragistics.Win.Misc.UltraLabel();
            this.pnlFoerderung = new Infragistics.Win.Misc.UltraPanel();
            this.pnlSteuerersparnis = new Infragistics.Win.Misc.UltraPanel();
            this.pnlZinsen = new Infragistics.Win.Misc.UltraPanel();
            this.lblZinsen = new Infragistics.Win.Misc.UltraLabel();
            this.lblBasisrente = new Infragistics.Win.Misc.UltraLabel();
            this.pnlInteressentEhepartner = new Infragistics.Win.Misc.UltraPanel();
            this.rdbGesamt = new System.Windows.Forms.RadioButton();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbEhepartner = new System.Windows.Forms.RadioButton();
            this.rdbInteressent = new System.Windows.Forms.RadioButton();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.pieChart3DAngespartesKapital1 = new Common_Base.Charting.PieChart3D.PieChart3DAngespartesKapital();
            this.ultraFlowLayoutManager2 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.neZinsen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerErsparnis)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoBeitraege)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAngespartesKapital)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neArbeitgeberfoerderung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSonstigeFoerderung)).BeginInit();
            this.flowPanelLabels.ClientArea.SuspendLayout();
            this.flowPanelLabels.SuspendLayout();
            this.pnlNettobeitrag.ClientArea.SuspendLayout();
            this.pnlNettobeitrag.SuspendLayout();
            this.pnlArbeitgeberfoerderung.ClientArea.SuspendLayout();
            this.pnlArbeitgeberfoerderung.SuspendLayout();
            this.pnlFoerderung.ClientArea.SuspendLayout();
            this.pnlFoerderung.SuspendLayout();
            this.pnlSteuerersparnis.ClientArea.SuspendLayout();
            this.pnlSteuerersparnis.SuspendLayout();
            this.pnlZinsen.ClientArea.SuspendLayout();
            this.pnlZinsen.SuspendLayout();
            this.pnlInteressentEhepartner.ClientArea.SuspendLayout();
            this.pnlInteressentEhepartner.SuspendLayout();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pieChart3DAngespartesKapital1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).BeginInit();
            this.SuspendLayout();
            // 
            // neZinsen
            // 
            appearance1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance1.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neZinsen.Appearance = appearance1;
            this.neZinsen.AutoSize = false;
            this.neZinsen.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neZinsen.Location = new System.Drawing.Point(181, 0);
            this.neZinsen.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.neZinsen.MaskInput = "{currency:-9.2}";
            this.neZinsen.Name = "neZinsen";
            this.neZinsen.PromptChar = ' ';
            this.neZinsen.ReadOnly = true;
            this.neZinsen.Size = new System.Drawing.Size(118, 22);
            this.neZinsen.TabIndex = 28;
            this.neZinsen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neZinsen.TabStop = false;
            // 
            // neSteuerErsparnis
            // 
            appearance5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSteuerErsparnis.Appearance = appearance5;
            this.neSteuerErsparnis.AutoSize = false;
            this.neSteuerErsparnis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neSteuerErsparnis.Location = new System.Drawing.Point(181, 0);
            this.neSteuerErsparnis.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.neSteuerErsparnis.MaskInput = "{currency:-9.2}";
            this.neSteuerErsparnis.Name = "neSteuerErsparnis";
            this.neSteuerErsparnis.PromptChar = ' ';
            this.neSteuerErsparnis.ReadOnly = true;
            this.neSteuerErsparnis.Size = new System.Drawing.Size(118, 22);
            this.neSteuerErsparnis.TabIndex = 24;
            this.neSteuerErsparnis.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSteuerErsparnis.TabStop = false;
            // 
            // neNettoBeitraege
            // 
            appearance7.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance7.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettoBeitraege.Appearance = appearance7;
            this.neNettoBeitraege.AutoSize = false;
            this.neNettoBeitraege.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neNettoBeitraege.Location = new System.Drawing.Point(181, 0);
            this.neNettoBeitraege.Margin = new System.Windows.Forms.Padding(0);
            this.neNettoBeitraege.MaskInput = "{currency:-9.2}";
            this.neNettoBeitraege.Name = "neNettoBeitraege";
            this.neNettoBeitraege.PromptChar = ' ';
            this.neNettoBeitraege.ReadOnly = true;
            this.neNettoBeitraege.Size = new System.Drawing.Size(118, 22);
            this.neNettoBeitraege.TabIndex = 20;
            this.neNettoBeitraege.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettoBeitraege.TabStop = false;
            // 
            // neAngespartesKapital
            // 
            appearance2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAngespartesKapital.Appearance = appearance2;
            this.neAngespartesKapital.AutoSize = false;
            this.neAngespartesKapital.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neAngespartesKapital.Location = new System.Drawing.Point(314, 10);
            this.neAngespartesKapital.MaskInput = "{currency:-9.2}";
            this.neAngespartesKapital.Name = "neAngespartesKapital";
            this.neAngespartesKapital.PromptChar = ' ';
            this.neAngespartesKapital.ReadOnly = true;
            this.neAngespartesKapital.Size = new System.Drawing.Size(122, 22);
            this.neAngespartesKapital.TabIndex = 17;
            this.neAngespartesKapital.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAngespartesKapital.TabStop = false;
            // 
            // lblFoerderung
            // 
            this.lblFoerderung.Location = new System.Drawing.Point(0, 0);
            this.lblFoerderung.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.lblFoerderung.Name = "lblFoerderung";
            this.lblFoerderung.Size = new System.Drawing.Size(178, 22);
            this.lblFoerderung.TabIndex = 27;
            this.lblFoerderung.Text = "Sozialabgabenersparnis";
            // 
            // lblSteuerersparnis
            // 
            this.lblSteuerersparnis.Location = new System.Drawing.Point(0, 0);
            this.lblSteuerersparnis.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.lblSteuerersparnis.Name = "lblSteuerersparnis";
            this.lblSteuerersparnis.Size = new System.Drawing.Size(178, 22);
            this.lblSteuerersparnis.TabIndex = 23;
            this.lblSteuerersparnis.Text = "Steuerersparnis";
            // 
            // lblNettobeitrag
            // 
            this.lblNettobeitrag.Location = new System.Drawing.Point(0, 0);
            this.lblNettobeitrag.Margin = new System.Windows.Forms.Padding(0);
            this.lblNettobeitrag.Name = "lblNettobeitrag";
            this.lblNettobeitrag.Size = new System.Drawing.Size(178, 22);
            this.lblNettobeitrag.TabIndex = 19;
            this.lblNettobeitrag.Text = "Nettobeiträge ";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(10, 34);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(331, 30);
            this.label2.TabIndex = 18;
            this.label2.Text = "Das angesparte Kapital setzt sich zusammen aus:";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(10, 10);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(274, 22);
            this.label1.TabIndex = 16;
            this.label1.Text = "Angespartes Kapital bis Ende der Ansparphase";
            // 
            // neArbeitgeberfoerderung
            // 
            appearance3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance3.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neArbeitgeberfoerderung.Appearance = appearance3;
            this.neArbeitgeberfoerderung.AutoSize = false;
            this.neArbeitgeberfoerderung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neArbeitgeberfoerderung.Location = new System.Drawing.Point(181, 0);
            this.neArbeitgeberfoerderung.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.neArbeitgeberfoerderung.MaskInput = "{currency:-9.2}";
            this.neArbeitgeberfoerderung.Name = "neArbeitgeberfoerderung";
            this.neArbeitgeberfoerderung.PromptChar = ' ';
            this.neArbeitgeberfoerderung.ReadOnly = true;
            this.neArbeitgeberfoerderung.Size = new System.Drawing.Size(118, 22);
            this.neArbeitgeberfoerderung.TabIndex = 22;
            this.neArbeitgeberfoerderung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neArbeitgeberfoerderung.TabStop = false;
            // 
            // neSonstigeFoerderung
            // 
            appearance4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSonstigeFoerderung.Appearance = appearance4;
            this.neSonstigeFoerderung.AutoSize = false;
            this.neSonstigeFoerderung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neSonstigeFoerderung.Location = new System.Drawing.Point(181, 0);
            this.neSonstigeFoerderung.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.neSonstigeFoerderung.MaskInput = "{currency:-9.2}";
            this.neSonstigeFoerderung.Name = "neSonstigeFoerderung";
            this.neSonstigeFoerderung.PromptChar = ' ';
            this.neSonstigeFoerderung.ReadOnly = true;
            this.neSonstigeFoerderung.Size = new System.Drawing.Size(118, 22);
            this.neSonstigeFoerderung.TabIndex = 23;
            this.neSonstigeFoerderung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSonstigeFoerderung.TabStop = false;
            // 
            // flowPanelLabels
            // 
            // 
            // flowPanelLabels.ClientArea
            // 
            this.flowPanelLabels.ClientArea.Controls.Add(this.pnlNettobeitrag);
            this.flowPanelLabels.ClientArea.Controls.Add(this.pnlArbeitgeberfoerderung);
            this.flowPanelLabels.ClientArea.Controls.Add(this.pnlFoerderung);
            this.flowPanelLabels.ClientArea.Controls.Add(this.pnlSteuerersparnis);
            this.flowPanelLabels.ClientArea.Controls.Add(this.pnlZinsen);
            this.flowPanelLabels.Location = new System.Drawing.Point(10, 72);
            this.flowPanelLabels.Margin = new System.Windows.Forms.Padding(0);
            this.flowPanelLabels.Name = "flowPanelLabels";
            this.flowPanelLabels.Size = new System.Drawing.Size(311, 133);
            this.flowPanelLabels.TabIndex = 33;
            // 
            // pnlNettobeitrag
            // 
            // 
            // pnlNettobeitrag.ClientArea
            // 
            this.pnlNettobeitrag.ClientArea.Controls.Add(this.neNettoBeitraege);
            this.pnlNettobeitrag.ClientArea.Controls.Add(this.lblNettobeitrag);
            this.pnlNettobeitrag.Location = new System.Drawing.Point(3, 4);
            this.pnlNettobeitrag.Margin = new System.Windows.Forms.Padding(0);
            this.pnlNettobeitrag.Name = "pnlNettobeitrag";
            this.pnlNettobeitrag.Size = new System.Drawing.Size(305, 22);
            this.pnlNettobeitrag.TabIndex = 35;
            // 
            // pnlArbeitgeberfoerderung
            // 
            // 
            // pnlArbeitgeberfoerderung.ClientArea
            // 
            this.pnlArbeitgeberfoerderung.ClientArea.Controls.Add(this.neArbeitgeberfoerderung);
            this.pnlArbeitgeberfoerderung.ClientArea.Controls.Add(this.lblArbeitgeberfoerderung);
            this.pnlArbeitgeberfoerderung.Location = new System.Drawing.Point(3, 30);
            this.pnlArbeitgeberfoerderung.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlArbeitgeberfoerderung.Name = "pnlArbeitgeberfoerderung";
            this.pnlArbeitgeberfoerderung.Size = new System.Drawing.Size(305, 22);
            this.pnlArbeitgeberfoerderung.TabIndex = 38;
            // 
            // lblArbeitgeberfoerderung
            // 
            this.lblArbeitgeberfoerderung.Location = new System.Drawing.Point(0, 0);
            this.lblArbeitgeberfoerderung.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.lblArbeitgeberfoerderung.Name = "lblArbeitgeberfoerderung";
            this.lblArbeitgeberfoerderung.Size = new System.Drawing.Size(178, 22);
            this.lblArbeitgeberfoerderung.TabIndex = 30;
            this.lblArbeitgeberfoerderung.Text = "Arbeitgeberförderung";
            // 
            // pnlFoerderung
            // 
            // 
            // pnlFoerderung.ClientArea
            // 
            this.pnlFoerderung.ClientArea.Controls.Add(this.neSonstigeFoerderung);
            this.pnlFoerderung.ClientArea.Controls.Add(this.lblFoerderung);
            this.pnlFoerderung.Location = new System.Drawing.Point(3, 56);
            this.pnlFoerderung.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlFoerderung.Name = "pnlFoerderung";
            this.pnlFoerderung.Size = new System.Drawing.Size(305, 22);
            this.pnlFoerderung.TabIndex = 37;
            // 
            // pnlSteuerersparnis
            // 
            // 
            // pnlSteuerersparnis.ClientArea
            // 
            this.pnlSteuerersparnis.ClientArea.Controls.Add(this.neSteuerErsparnis);
            this.pnlSteuerersparnis.ClientArea.Controls.Add(this.lblSteuerersparnis);
            this.pnlSteuerersparnis.Location = new System.Drawing.Point(3, 82);
            this.pnlSteuerersparnis.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlSteuerersparnis.Name = "pnlSteuerersparnis";
            this.pnlSteuerersparnis.Size = new System.Drawing.Size(305, 22);
            this.pnlSteuerersparnis.TabIndex = 36;
            // 
            // pnlZinsen
            // 
            // 
            // pnlZinsen.ClientArea
            // 
            this.pnlZinsen.ClientArea.Controls.Add(this.neZinsen);
            this.pnlZinsen.ClientArea.Controls.Add(this.lblZinsen);
            this.pnlZinsen.Location = new System.Drawing.Point(3, 108);
            this.pnlZinsen.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlZinsen.Name = "pnlZinsen";
            this.pnlZinsen.Size = new System.Drawing.Size(305, 22);
            this.pnlZinsen.TabIndex = 39;
            // 
            // lblZinsen
            // 
            this.lblZinsen.Location = new System.Drawing.Point(0, 0);
            this.lblZinsen.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.lblZinsen.Name = "lblZinsen";
            this.lblZinsen.Size = new System.Drawing.Size(178, 22);
            this.lblZinsen.TabIndex = 28;
            this.lblZinsen.Text = "Erträge";
            // 
            // lblBasisrente
            // 
            this.lblBasisrente.Location = new System.Drawing.Point(10, 221);
            this.lblBasisrente.Name = "lblBasisrente";
            this.lblBasisrente.Size = new System.Drawing.Size(305, 86);
            this.lblBasisrente.TabIndex = 34;
            this.lblBasisrente.Text = "Hinweis: Eine Kapitalauszahlung ist bei dem Produkt {0} nicht möglich. Das angespa" +
                "rte Kapital muss als Rente ausgezahlt werden.";
            // 
            // pnlInteressentEhepartner
            // 
            // 
            // pnlInteressentEhepartner.ClientArea
            // 
            this.pnlInteressentEhepartner.ClientArea.Controls.Add(this.rdbGesamt);
            this.pnlInteressentEhepartner.ClientArea.Controls.Add(this.label4);
            this.pnlInteressentEhepartner.ClientArea.Controls.Add(this.rdbEhepartner);
            this.pnlInteressentEhepartner.ClientArea.Controls.Add(this.rdbInteressent);
            this.pnlInteressentEhepartner.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlInteressentEhepartner.Location = new System.Drawing.Point(0, 0);
            this.pnlInteressentEhepartner.Name = "pnlInteressentEhepartner";
            this.pnlInteressentEhepartner.Size = new System.Drawing.Size(822, 24);
            this.pnlInteressentEhepartner.TabIndex = 35;
            // 
            // rdbGesamt
            // 
            this.rdbGesamt.AutoSize = true;
            this.rdbGesamt.BackColor = System.Drawing.Color.Transparent;
            this.rdbGesamt.Location = new System.Drawing.Point(331, 4);
            this.rdbGesamt.Name = "rdbGesamt";
            this.rdbGesamt.Size = new System.Drawing.Size(61, 17);
            this.rdbGesamt.TabIndex = 6;
            this.rdbGesamt.Tag = "transparent";
            this.rdbGesamt.Text = "Gesamt";
            this.rdbGesamt.UseVisualStyleBackColor = false;
            this.rdbGesamt.CheckedChanged += new System.EventHandler(this.rdbGesamt_CheckedChanged);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(10, 4);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(106, 19);
            this.label4.TabIndex = 3;
            this.label4.Tag = "transparent";
            this.label4.Text = "Anzeige der Werte";
            // 
            // rdbEhepartner
            // 
            this.rdbEhepartner.AutoSize = true;
            this.rdbEhepartner.BackColor = System.Drawing.Color.Transparent;
            this.rdbEhepartner.Location = new System.Drawing.Point(240, 4);
            this.rdbEhepartner.Name = "rdbEhepartner";
            this.rdbEhepartner.Size = new System.Drawing.Size(59, 17);
            this.rdbEhepartner.TabIndex = 5;
            this.rdbEhepartner.Tag = "transparent";
            this.rdbEhepartner.Text = "Partner";
            this.rdbEhepartner.UseVisualStyleBackColor = false;
            this.rdbEhepartner.CheckedChanged += new System.EventHandler(this.rdbEhepartner_CheckedChanged);
            // 
            // rdbInteressent
            // 
            this.rdbInteressent.AutoSize = true;
            this.rdbInteressent.BackColor = System.Drawing.Color.Transparent;
            this.rdbInteressent.Checked = true;
            this.rdbInteressent.Location = new System.Drawing.Point(142, 4);
            this.rdbInteressent.Name = "rdbInteressent";
            this.rdbInteressent.Size = new System.Drawing.Size(77, 17);
            this.rdbInteressent.TabIndex = 4;
            this.rdbInteressent.TabStop = true;
            this.rdbInteressent.Tag = "transparent";
            this.rdbInteressent.Text = "Interessent";
            this.rdbInteressent.UseVisualStyleBackColor = false;
            this.rdbInteressent.CheckedChanged += new System.EventHandler(this.rdbInteressent_CheckedChanged);
            // 
            // panel1
            // 
            this.panel1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.label1);
            this.panel1.ClientArea.Controls.Add(this.neAngespartesKapital);
            this.panel1.ClientArea.Controls.Add(this.lblBasisrente);
            this.panel1.ClientArea.Controls.Add(this.label2);
            this.panel1.ClientArea.Controls.Add(this.flowPanelLabels);
            this.panel1.ClientArea.Controls.Add(this.pieChart3DAngespartesKapital1);
            this.panel1.Location = new System.Drawing.Point(0, 24);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(822, 310);
            this.panel1.TabIndex = 36;
            // 
            // pieChart3DAngespartesKapital1
            // 
            this.pieChart3DAngespartesKapital1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pieChart3DAngespartesKapital1.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            paintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement1.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.pieChart3DAngespartesKapital1.Axis.PE = paintElement1;
            this.pieChart3DAngespartesKapital1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.pieChart3DAngespartesKapital1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.pieChart3DAngespartesKapital1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.pieChart3DAngespartesKapital1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapital1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DAngespartesKapital1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapital1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapital1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapital1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DAngespartesKapital1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapital1.Axis.X.MajorGridLines.Visible = true;
            this.pieChart3DAngespartesKapital1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapital1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DAngespartesKapital1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapital1.Axis.X.MinorGridLines.Visible = false;
            this.pieChart3DAngespartesKapital1.Axis.X.Visible = true;
            this.pieChart3DAngespartesKapital1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.pieChart3DAngespartesKapital1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.pieChart3DAngespartesKapital1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.pieChart3DAngespartesKapital1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapital1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DAngespartesKapital1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapital1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapital1.Axis.X2.Labels.Visible = false;
            this.pieChart3DAngespartesKapital1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapital1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DAngespartesKapital1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapital1.Axis.X2.MajorGridLines.Visible = true;
            this.pieChart3DAngespartesKapital1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapital1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DAngespartesKapital1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapital1.Axis.X2.MinorGridLines.Visible = false;
            this.pieChart3DAngespartesKapital1.Axis.X2.Visible = false;
            this.pieChart3DAngespartesKapital1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.pieChart3DAngespartesKapital1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.pieChart3DAngespartesKapital1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DAngespartesKapital1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapital1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.pieChart3DAngespartesKapital1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapital1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapital1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapital1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DAngespartesKapital1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapital1.Axis.Y.MajorGridLines.Visible = true;
            this.pieChart3DAngespartesKapital1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapital1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DAngespartesKapital1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapital1.Axis.Y.MinorGridLines.Visible = false;
            this.pieChart3DAngespartesKapital1.Axis.Y.Visible = true;
            this.pieChart3DAngespartesKapital1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.pieChart3DAngespartesKapital1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.pieChart3DAngespartesKapital1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DAngespartesKapital1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapital1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.pieChart3DAngespartesKapital1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapital1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapital1.Axis.Y2.Labels.Visible = false;
            this.pieChart3DAngespartesKapital1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapital1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DAngespartesKapital1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapital1.Axis.Y2.MajorGridLines.Visible = true;
            this.pieChart3DAngespartesKapital1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapital1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DAngespartesKapital1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapital1.Axis.Y2.MinorGridLines.Visible = false;
            this.pieChart3DAngespartesKapital1.Axis.Y2.Visible = false;
            this.pieChart3DAngespartesKapital1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.pieChart3DAngespartesKapital1.Axis.Z.Labels.ItemFormatString = "";
            this.pieChart3DAngespartesKapital1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DAngespartesKapital1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapital1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DAngespartesKapital1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapital1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapital1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapital1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DAngespartesKapital1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapital1.Axis.Z.MajorGridLines.Visible = true;
            this.pieChart3DAngespartesKapital1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapital1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DAngespartesKapital1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapital1.Axis.Z.MinorGridLines.Visible = false;
            this.pieChart3DAngespartesKapital1.Axis.Z.Visible = false;
            this.pieChart3DAngespartesKapital1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.pieChart3DAngespartesKapital1.Axis.Z2.Labels.ItemFormatString = "";
            this.pieChart3DAngespartesKapital1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DAngespartesKapital1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapital1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DAngespartesKapital1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapital1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapital1.Axis.Z2.Labels.Visible = false;
            this.pieChart3DAngespartesKapital1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapital1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DAngespartesKapital1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapital1.Axis.Z2.MajorGridLines.Visible = true;
            this.pieChart3DAngespartesKapital1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapital1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DAngespartesKapital1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapital1.Axis.Z2.MinorGridLines.Visible = false;
            this.pieChart3DAngespartesKapital1.Axis.Z2.Visible = false;
            this.pieChart3DAngespartesKapital1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.pieChart3DAngespartesKapital1.ColorModel.AlphaLevel = ((byte)(150));
            this.pieChart3DAngespartesKapital1.Location = new System.Drawing.Point(327, 25);
            this.pieChart3DAngespartesKapital1.Name = "pieChart3DAngespartesKapital1";
            this.pieChart3DAngespartesKapital1.Size = new System.Drawing.Size(496, 282);
            this.pieChart3DAngespartesKapital1.TabIndex = 35;
            // 
            // ultraFlowLayoutManager2
            // 
            this.ultraFlowLayoutManager2.ContainerControl = this.flowPanelLabels.ClientArea;
            this.ultraFlowLayoutManager2.VerticalGap = 4;
            // 
            // AngespartesKapital
            // 
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.pnlInteressentEhepartner);
            this.Name = "AngespartesKapital";
            this.Size = new System.Drawing.Size(822, 334);
            ((System.ComponentModel.ISupportInitialize)(this.neZinsen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerErsparnis)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoBeitraege)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAngespartesKapital)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neArbeitgeberfoerderung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSonstigeFoerderung)).EndInit();
            this.flowPanelLabels.ClientArea.ResumeLayout(false);
            this.flowPanelLabels.ResumeLayout(false);
            this.pnlNettobeitrag.ClientArea.ResumeLayout(false);
            this.pnlNettobeitrag.ResumeLayout(false);
            this.pnlArbeitgeberfoerderung.ClientArea.ResumeLayout(false);
            this.pnlArbeitgeberfoerderung.ResumeLayout(false);
            this.pnlFoerderung.ClientArea.ResumeLayout(false);
            this.pnlFoerderung.ResumeLayout(false);
            this.pnlSteuerersparnis.ClientArea.ResumeLayout(false);
            this.pnlSteuerersparnis.ResumeLayout(false);
            this.pnlZinsen.ClientArea.ResumeLayout(false);
            this.pnlZinsen.ResumeLayout(false);
            this.pnlInteressentEhepartner.ClientArea.ResumeLayout(false);
            this.pnlInteressentEhepartner.ClientArea.PerformLayout();
            this.pnlInteressentEhepartner.ResumeLayout(false);
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.pieChart3DAngespartesKapital1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).EndInit();
            this.ResumeLayout(false);

		}

		#endregion
		#endregion
    }
}
