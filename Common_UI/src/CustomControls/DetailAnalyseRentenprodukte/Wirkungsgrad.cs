/*
 * Shows, for one retirement product, the present value of net pensions, the present value of net
 * contributions and the resulting efficiency, together with a sentence that carries the inflation
 * rate and a 3D cylinder chart. Each of the three product setters stores its object and calls
 * fillGUI. fillGUI restores the person selection from the nearest DetailAnalysen or
 * DetailAnalysenFondswechel ancestor, picks the product and its value set, reads inflation from
 * the scenario and hands the result to showGrafik. The ancestor's ShowVIPA holds the shared
 * selection: the radio handlers write it through setVIPASetting and refill, and fillGUI reads it
 * back through getVIPASetting.
 */
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;
using Infragistics.UltraChart.Shared.Styles;

namespace Common_UI.CustomControls.DetailAnalyseRentenprodukte
{
	using System;
	using System.ComponentModel;
	using System.Drawing;
	using System.Windows.Forms;
	using Common_Core.Model.SzenarioDaten;
    using EvraRia.Util;
	using Infragistics.Win;

	/// <summary>
	/// Detailanalyse Wirkungsgrad.
	/// </summary>
	public class Wirkungsgrad : UIBasisControl
	{
		/// <summary>
		/// Wert des Versorgungswege.
		/// </summary>
		private VersorgungswegRente mVersorgungsweg;

		/// <summary>
		/// VersorgungswegKapital:
		/// </summary>
		private VersorgungswegKapital mVersorgungswegKapital;

		/// <summary>
		/// VersorgungswegFondswechsel:
		/// </summary>
		private VersorgungswegFondswechsel mVersorgungswegFondswechsel;

		/// <summary>
		/// Inflation:
		/// </summary>
		private decimal mInflation;

		/// <summary>
		/// Text des Labels1.
		/// </summary>
		private readonly string mLabel;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private IContainer components;

		/// <summary>
		/// Panel des Interessenten / Ehepartners.
		/// </summary>
		private Infragistics.Win.Misc.UltraPanel pnlInteressentEhepartner;

		/// <summary>
		/// Label der Interessenteneingabe.
		/// </summary>
		private Infragistics.Win.Misc.UltraLabel label3;

		/// <summary>
		/// RadioButton Ehepartner:
		/// </summary>
		private RadioButton rdbEhepartner;

		/// <summary>
		/// RadioButton Interessent:
		/// </summary>
		private RadioButton rdbInteressent;

		/// <summary>
		/// RadioButton Gesamt.
		/// </summary>
		private RadioButton rdbGesamt;

		/// <summary>
		/// Label1:
		/// </summary>
		private Infragistics.Win.Misc.UltraLabel label1;

		/// <summary>
		/// Label Barwert der Nettorenten:
		/// </summary>
		private Infragistics.Win.Misc.UltraLabel label2;

		/// <summary>
		/// LabelBarwert der Nettobeiträge.
		/// </summary>
		private Infragistics.Win.Misc.UltraLabel label4;

		/// <summary>
		/// LabelWirkungsgrad.
		/// </summary>
		private Infragistics.Win.Misc.UltraLabel label5;

		/// <summary>
		/// Barwert Nettorenten.
		/// </summary>
		private CurrencyInput neBarwertNettorenten;

		/// <summary>
		/// Barwert Nettobeitrag.
		/// </summary>
		private CurrencyInput neBarwertNettobeitrag;

		/// <summary>
		/// Wirkungsgrad:
		/// </summary>
		private PercentageInput neWirkungsgrad;

		/// <summary>
		/// Orientierungslinie.
		/// </summary>
		private Infragistics.Win.Misc.UltraPanel panel1;

		/// <summary>
		/// Grafik:
		/// </summary>
		private Common_Base.Charting.CylinderColumnChart3D.CylinderColumnChart3DAngespartesKapitalWirkungsgrad
			cylinderColumnChart3DAngespartesKapitalWirkungsgrad1;

		/// <summary>
		/// Initializes a new instance of the <see cref="Wirkungsgrad"/> class.
		/// </summary>
		public Wirkungsgrad()
		{
			// InitializeComponent has to run first, because it creates label1 and the chart that
			// the next statements read.
			InitializeComponent();
			this.setVisualStyle();
			// The designer text of label1 holds the {0} and {1} placeholders and is kept here as
			// the template, because showGrafik overwrites label1.Text; reading label1.Text later
			// would format an already formatted string.
			this.mLabel = this.label1.Text;

			// muss aus Performance-Gründen wegen dem teureren Initialisieren des UltraChart-Controls gemacht werden
			if (AppContextProvider.getApplicationContext() != null)
			{
				// The chart is only set up when an application context exists, which keeps the
				// costly UltraChart initialisation out of the designer and other hosts without a
				// context.
				this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.setChart();
			}
		}

		/// <summary>
		/// Gets or sets VersorgungswegRente:
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public VersorgungswegRente Versorgungsweg
		{
			// Assigning a non-null value refreshes the whole display at once; assigning null only
			// clears the field and leaves the shown values as they are.
			set
			{
				// The other two product fields are not cleared here, so an earlier capital or fund
				// switch object stays stored next to the new pension product.
				this.mVersorgungsweg = value;
				if (value != null)
				{
					this.fillGUI();
				}
			}

			get { return this.mVersorgungsweg; }
		}

		/// <summary>
		/// Gets or sets VersorgungswegKapital:
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public VersorgungswegKapital VersorgungswegKapital
		{
			// A capital product stored here is only displayed while the pension field is null,
			// because fillGUI tests that field first.
			set
			{
				this.mVersorgungswegKapital = value;
				if (value != null)
				{
					this.fillGUI();
				}
			}

			get { return this.mVersorgungswegKapital; }
		}

		/// <summary>
		/// Gets or sets VersorgungswegFondswechsel.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public VersorgungswegFondswechsel VersorgungswegFondswechsel
		{
			// A fund switch object is only displayed while both the pension and the capital fields
			// are null, since it is the last branch in fillGUI.
			set
			{
				this.mVersorgungswegFondswechsel = value;
				if (value != null)
				{
					this.fillGUI();
				}
			}

			get { return this.mVersorgungswegFondswechsel; }
		}

		/// <summary>
		/// Setzt den Inhalt dieses Controls.
		/// </summary>
		public override void fillGUI()
		{
			// In the designer there is no customer or scenario to read, so filling is skipped.
			if (this.DesignMode)
			{
				// Returning early leaves the designer defaults in all fields, with Interessent
				// checked and the template text in label1.
				return;
			}

			// All three selections are re-enabled on every fill, because the BAV eligibility
			// checks below may have disabled some of them for a previous product.
			this.rdbGesamt.Enabled = true;
			this.rdbInteressent.Enabled = true;
			this.rdbEhepartner.Enabled = true;

			// Einstellung des vorher im IncomeWecker eingestelten Zustands.
			this.getVIPASetting();

			// Only one product kind is expected: a pension product takes precedence over a capital
			// product, and that over a fund switch. A setter that receives null leaves the others
			// in place, so an earlier product can still be shown.
			if (this.mVersorgungsweg != null)
			{
				// Riester and the BAV kinds can be split between client and spouse; every other
				// pension product shows only the total values.
				if (this.mVersorgungsweg is VersorgungsWegRiester ||
				    this.mVersorgungsweg is VersorgungsWegBetrieblicheAltersVorsorge ||
				    this.mVersorgungsweg is VersorgungsWegBAVUnterstuetzungskasse ||
				    this.mVersorgungsweg is VersorgungsWegBAVPensionskasse ||
				    this.mVersorgungsweg is VersorgungsWegBAVPensionsfonds ||
				    this.mVersorgungsweg is VersorgungsWegBAVDirektzusage)
				{
					// Panel nur anzeigen, wenn verheiratet
					if (Kunde.isVerheiratet())
					{
						// Visibility is set on every pass because the other product branches hide
						// the panel, and a later pension product must be able to show it again.
						this.pnlInteressentEhepartner.Visible = true;
					}
					else
					{
						this.pnlInteressentEhepartner.Visible = false;
					}

					// Nur bei Verheirateten die Werte unterscheiden
					if (Kunde.isVerheiratet())
					{
						// This test repeats the outer type list without Riester, so a Riester
						// product for a married client always keeps all three selections enabled.
						if (this.mVersorgungsweg is VersorgungsWegBetrieblicheAltersVorsorge ||
						    this.mVersorgungsweg is VersorgungsWegBAVUnterstuetzungskasse ||
						    this.mVersorgungsweg is VersorgungsWegBAVPensionskasse ||
						    this.mVersorgungsweg is VersorgungsWegBAVPensionsfonds ||
						    this.mVersorgungsweg is VersorgungsWegBAVDirektzusage)
						{
							// If the client is not eligible for BAV support, only the spouse view
							// remains possible, so Gesamt and Interessent are disabled and
							// Ehepartner is selected if the spouse is eligible. Setting Checked raises CheckedChanged, which
							// writes the choice back to the parent and calls fillGUI again inside
							// this call.
							if (!Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.Interessent))
							{
								// Example: the client is not eligible and the spouse is. Gesamt
								// and Interessent are disabled, Ehepartner is checked, and the PA
								// values are shown below.
								this.rdbGesamt.Enabled = false;
								this.rdbInteressent.Enabled = false;
								// When the spouse is not eligible either, nothing is checked here;
								// the following block disables the spouse options and checks
								// Interessent.
								if (Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.Ehepartner))
								{
									this.rdbEhepartner.Checked = true;
								}
							}

							// The spouse check runs after the client check, so when neither is
							// eligible both selections are disabled and Interessent is the one
							// left checked.
							if (!Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.Ehepartner))
							{
								this.rdbGesamt.Enabled = false;
								this.rdbEhepartner.Enabled = false;
								this.rdbInteressent.Checked = true;
							}
						}

						// Interessent reads the VI values, Ehepartner the PA values, and Gesamt,
						// the remaining case, the combined values.
						if (this.rdbInteressent.Checked)
						{
							// The Wirkungsgrad written here can still be replaced by showGrafik
							// when the contribution present value is zero.
							this.neBarwertNettobeitrag.Value =
								this.mVersorgungsweg.getVersorgungsweg().getVersorgungVI().getSummeBarwertNettobeitrag();
							this.neBarwertNettorenten.Value =
								this.mVersorgungsweg.getVersorgungsweg().getVersorgungVI().getSummeBarwertNettorente();
							this.neWirkungsgrad.Value = this.mVersorgungsweg.getVersorgungsweg().getVersorgungVI().getWirkungsgrad();
						}
						else
						{
							if (this.rdbEhepartner.Checked)
							{
								this.neBarwertNettobeitrag.Value =
									this.mVersorgungsweg.getVersorgungsweg().getVersorgungPA().getSummeBarwertNettobeitrag();
								this.neBarwertNettorenten.Value =
									this.mVersorgungsweg.getVersorgungsweg().getVersorgungPA().getSummeBarwertNettorente();
								this.neWirkungsgrad.Value = this.mVersorgungsweg.getVersorgungsweg().getVersorgungPA().getWirkungsgrad();
							}
							else
							{
								this.neBarwertNettobeitrag.Value =
									this.mVersorgungsweg.getVersorgungsweg().getVersorgungGesamt().getSummeBarwertNettobeitrag();
								this.neBarwertNettorenten.Value =
									this.mVersorgungsweg.getVersorgungsweg().getVersorgungGesamt().getSummeBarwertNettorente();
								this.neWirkungsgrad.Value =
									this.mVersorgungsweg.getVersorgungsweg().getVersorgungGesamt().getWirkungsgrad();
							}
						}
					}
					else
					{
						// For an unmarried client the radio buttons are hidden but keep whatever
						// state getVIPASetting restored; that state is ignored here, and only the
						// total values are used.
						this.neBarwertNettobeitrag.Value =
							this.mVersorgungsweg.getVersorgungsweg().getVersorgungGesamt().getSummeBarwertNettobeitrag();
						this.neBarwertNettorenten.Value =
							this.mVersorgungsweg.getVersorgungsweg().getVersorgungGesamt().getSummeBarwertNettorente();
						this.neWirkungsgrad.Value = this.mVersorgungsweg.getVersorgungsweg().getVersorgungGesamt().getWirkungsgrad();
					}
				}
				else
				{
					// Pension products outside the Riester and BAV kinds never show the person
					// panel, whatever ShowVIPA holds in the ancestor.
					this.pnlInteressentEhepartner.Visible = false;
					this.neBarwertNettobeitrag.Value =
						this.mVersorgungsweg.getVersorgungsweg().getVersorgungGesamt().getSummeBarwertNettobeitrag();
					this.neBarwertNettorenten.Value =
						this.mVersorgungsweg.getVersorgungsweg().getVersorgungGesamt().getSummeBarwertNettorente();
					this.neWirkungsgrad.Value = this.mVersorgungsweg.getVersorgungsweg().getVersorgungGesamt().getWirkungsgrad();
				}

				// The inflation rate is read after the three value fields are set, because
				// showGrafik uses all of them for the label text and the chart.
				this.mInflation = Kunde.getSzenario().getRentenbedarf().getInflation();
				this.showGrafik();
			}
			else if (this.mVersorgungswegKapital != null)
			{
				// Capital products have no person split, so the panel is hidden and the VI and PA
				// values are never read, even though getVIPASetting has already set the buttons.
				this.pnlInteressentEhepartner.Visible = false;
				this.neBarwertNettobeitrag.Value =
					this.mVersorgungswegKapital.getVersorgungsweg().getVersorgungGesamt().getSummeBarwertNettobeitrag();
				this.neBarwertNettorenten.Value =
					this.mVersorgungswegKapital.getVersorgungsweg().getVersorgungGesamt().getSummeBarwertNettorente();
				this.neWirkungsgrad.Value =
					this.mVersorgungswegKapital.getVersorgungsweg().getVersorgungGesamt().getWirkungsgrad();
				this.mInflation = Kunde.getSzenario().getRentenbedarf().getInflation();
				this.showGrafik();
			}
			else if (this.mVersorgungswegFondswechsel != null)
			{
				// The fund switch object supplies the three values directly rather than through
				// getVersorgungsweg and a person-specific block.
				this.pnlInteressentEhepartner.Visible = false;
				this.neBarwertNettobeitrag.Value = this.mVersorgungswegFondswechsel.getSummeBarwertNettobeitrag();
				this.neBarwertNettorenten.Value = this.mVersorgungswegFondswechsel.getSummeBarwertNettorente();
				this.neWirkungsgrad.Value = this.mVersorgungswegFondswechsel.getWirkungsgrad();
				// Each branch reads inflation again, so a change in the scenario shows up on the
				// next refill. If all three product fields are null, no branch runs, and the label
				// and chart keep their last values.
				this.mInflation = Kunde.getSzenario().getRentenbedarf().getInflation();
				this.showGrafik();
			}
		}

		/// <summary>
		/// Passt die Labels des Panels an der Wirkungsgrad und die Grafik anhand der eingegebenen Werte an.
		/// </summary>
		private void showGrafik()
		{
			// When the net contribution present value is zero but net pensions are not, no ratio
			// can be formed, so the efficiency is forced to 9.9999 as a display cap; with both
			// values at zero the computed efficiency is kept unchanged.
			if (this.neBarwertNettobeitrag.Value == 0 && this.neBarwertNettorenten.Value != 0)
			{
				// Example: 0 net contributions and 5,000 net pensions give a Wirkungsgrad of
				// 9.9999 for the field, the label and the chart. With 0 and 0 the value from the
				// calculation stays.
				this.neWirkungsgrad.Value = 9.9999;
			}

			// Placeholder {0} receives the inflation rate and {1} the efficiency, both formatted
			// by FormatJN.ProzentWert.
			this.label1.Text = string.Format(
				this.mLabel, 
				FormatJN.ProzentWert(this.mInflation), 
				FormatJN.ProzentWert((decimal) this.neWirkungsgrad.Value));

			// The chart gets the efficiency after the 9.9999 cap has been applied, together with
			// the net contribution present value.
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.setData(
				(decimal) this.neWirkungsgrad.Value, 
				this.neBarwertNettobeitrag.Value);
		}

		/// <summary>
		/// Bestimmt die selektierte Person und übergibt diese der Anwendung.
		/// </summary>
		/// <param name="sender">sender </param>
		/// <param name="e">EventArgs </param>
		private void rdbInteressent_CheckedChanged(object sender, EventArgs e)
		{
			// The new selection is written to the parent first, so that getVIPASetting in fillGUI
			// reads it back instead of the earlier value. Each change fires this handler for the
			// button that was unchecked as well as for the one newly checked.
			this.setVIPASetting();
			// Because the whole control is refilled, the BAV eligibility rules can override the
			// user's click. For example, checking Gesamt when the client is not eligible ends with
			// Ehepartner or Interessent checked again.
			this.fillGUI();
		}

		/// <summary>
		/// Bestimmt die selektierte Person und übergibt diese der Anwendung.
		/// </summary>
		/// <param name="sender">sender </param>
		/// <param name="e">EventArgs </param>
		private void rdbEhepartner_CheckedChanged(object sender, EventArgs e)
		{
			// setVIPASetting reads all three buttons and not the sender, so the stored value is
			// the same whichever handler fires.
			this.setVIPASetting();
			this.fillGUI();
		}

		/// <summary>
		/// Bestimmt die selektierte Person und übergibt diese der Anwendung.
		/// </summary>
		/// <param name="sender">sender </param>
		/// <param name="e">EventArgs </param>
		private void rdbGesamt_CheckedChanged(object sender, EventArgs e)
		{
			// Like the other two handlers, this one stores the selection before refilling, so the
			// nested getVIPASetting finds the new value and does not restore the old one.
			this.setVIPASetting();
			this.fillGUI();
		}

		/// <summary>
		/// Speichert den Wert im Beaters
		/// wirkt sich auf etwaige andere Elemente aus.
		/// </summary>
		private void setVIPASetting()
		{
			// Metainformationen des Controls holen
			for (var c = this.Parent; c != null; c = c.Parent)
			{
				// Control auf gleichheit prufen
				if (c is DetailAnalysen)
				{
					// The search starts at the direct parent and walks upward. If neither ancestor
					// type is found, the selection is stored nowhere, and getVIPASetting restores
					// nothing later.
					if (this.rdbInteressent.Checked)
					{
						((DetailAnalysen) c).ShowVIPA = VIPA.Interessent;
					}
					else if (this.rdbEhepartner.Checked)
					{
						((DetailAnalysen) c).ShowVIPA = VIPA.Ehepartner;
					}
					else
					{
						((DetailAnalysen) c).ShowVIPA = VIPA.Gesamt;
					}

					// Stopping at the nearest matching ancestor keeps an outer analysis container
					// from receiving the same selection.
					break;
				}
				else if (c is DetailAnalysenFondswechel)
				{
					// VIPA Setting der Fondswchelanalyse übernehmen
					if (this.rdbInteressent.Checked)
					{
						((DetailAnalysenFondswechel) c).ShowVIPA = VIPA.Interessent;
					}
					else if (this.rdbEhepartner.Checked)
					{
						((DetailAnalysenFondswechel) c).ShowVIPA = VIPA.Ehepartner;
					}
					else
					{
						((DetailAnalysenFondswechel) c).ShowVIPA = VIPA.Gesamt;
					}

					// The fund switch container gets the same three-way mapping, and the search
					// ends at it just as it does for DetailAnalysen.
					break;
				}
			}
		}

		/// <summary>
		/// Speichert den Wert im Beaters
		/// setzt das Kontrollkästchen auf die korrekte Angabe.
		/// </summary>
		private void getVIPASetting()
		{
			// Metainformationen des Controls holen
			for (var c = this.Parent; c != null; c = c.Parent)
			{
				// Control auf gleichheit prufen
				if (c is DetailAnalysen)
				{
					if (((DetailAnalysen) c).ShowVIPA == VIPA.Interessent)
					{
						// Assigning Checked to a button that is not yet checked raises
						// CheckedChanged, so the handlers store the value and run fillGUI again
						// inside this call. Assigning it to a button that is already checked
						// raises nothing, and that ends the nesting.
						this.rdbInteressent.Checked = true;
					}
					else if (((DetailAnalysen) c).ShowVIPA == VIPA.Ehepartner)
					{
						this.rdbEhepartner.Checked = true;
					}
					else
					{
						// Any stored value other than Interessent or Ehepartner, Gesamt included,
						// selects the Gesamt button.
						this.rdbGesamt.Checked = true;
					}

					// Without a matching ancestor the loop ends at the top of the parent chain,
					// and the buttons keep their current state.
					break;
				}
				else if (c is DetailAnalysenFondswechel)
				{
					// VIPA Setting der Fondswchelanalyse übernehmen
					if (((DetailAnalysenFondswechel) c).ShowVIPA == VIPA.Interessent)
					{
						// The fund switch analysis keeps its own ShowVIPA, which is mapped onto
						// the buttons in the same way.
						this.rdbInteressent.Checked = true;
					}
					else if (((DetailAnalysenFondswechel) c).ShowVIPA == VIPA.Ehepartner)
					{
						this.rdbEhepartner.Checked = true;
					}
					else
					{
						this.rdbGesamt.Checked = true;
					}

					break;
				}
			}
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && (this.components != null))
			{
				this.components.Dispose();
			}

			// The base class runs in both paths, so controls added to this.Controls in
			// InitializeComponent are disposed there when disposing is true.
			base.Dispose(disposing);
		}

		#region Component Designer generated code

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
			Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
			Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement1 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
			this.pnlInteressentEhepartner = new Infragistics.Win.Misc.UltraPanel();
			this.rdbGesamt = new System.Windows.Forms.RadioButton();
			this.label3 = new Infragistics.Win.Misc.UltraLabel();
			this.rdbEhepartner = new System.Windows.Forms.RadioButton();
			this.rdbInteressent = new System.Windows.Forms.RadioButton();
			this.label1 = new Infragistics.Win.Misc.UltraLabel();
			this.label2 = new Infragistics.Win.Misc.UltraLabel();
			this.label4 = new Infragistics.Win.Misc.UltraLabel();
			this.label5 = new Infragistics.Win.Misc.UltraLabel();
			this.neBarwertNettorenten = new Common_UI.Components.Input.CurrencyInput();
			this.neBarwertNettobeitrag = new Common_UI.Components.Input.CurrencyInput();
			this.neWirkungsgrad = new Common_UI.Components.Input.PercentageInput();
			this.panel1 = new Infragistics.Win.Misc.UltraPanel();
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1 =
			new Common_Base.Charting.CylinderColumnChart3D.CylinderColumnChart3DAngespartesKapitalWirkungsgrad();
			this.pnlInteressentEhepartner.ClientArea.SuspendLayout();
			this.pnlInteressentEhepartner.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neBarwertNettorenten)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neBarwertNettobeitrag)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neWirkungsgrad)).BeginInit();
			this.panel1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)
					(this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1)).BeginInit();
			this.SuspendLayout();
			//
			// pnlInteressentEhepartner
			//
			this.pnlInteressentEhepartner.ClientArea.Controls.Add(this.rdbGesamt);
			this.pnlInteressentEhepartner.ClientArea.Controls.Add(this.label3);
			this.pnlInteressentEhepartner.ClientArea.Controls.Add(this.rdbEhepartner);
			this.pnlInteressentEhepartner.ClientArea.Controls.Add(this.rdbInteressent);
			this.pnlInteressentEhepartner.Dock = System.Windows.Forms.DockStyle.Top;
			this.pnlInteressentEhepartner.Location = new System.Drawing.Point(0, 0);
			this.pnlInteressentEhepartner.Name = "pnlInteressentEhepartner";
			this.pnlInteressentEhepartner.Size = new System.Drawing.Size(707, 24);
			this.pnlInteressentEhepartner.TabIndex = 5;
			//
			// rdbGesamt
			//
			this.rdbGesamt.AutoSize = true;
			this.rdbGesamt.BackColor = System.Drawing.Color.Transparent;
			this.rdbGesamt.Location = new System.Drawing.Point(327, 4);
			this.rdbGesamt.Name = "rdbGesamt";
			this.rdbGesamt.Size = new System.Drawing.Size(61, 17);
			this.rdbGesamt.TabIndex = 6;
			this.rdbGesamt.Tag = "transparent";
			this.rdbGesamt.Text = "Gesamt";
			this.rdbGesamt.UseVisualStyleBackColor = false;
			this.rdbGesamt.CheckedChanged += new System.EventHandler(this.rdbGesamt_CheckedChanged);
			//
			// label3
			//
			this.label3.AutoSize = true;
			this.label3.Location = new System.Drawing.Point(6, 6);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(98, 14);
			this.label3.TabIndex = 3;
			this.label3.Tag = "transparent";
			this.label3.Text = "Anzeige der Werte";
			//
			// rdbEhepartner
			//
			this.rdbEhepartner.AutoSize = true;
			this.rdbEhepartner.BackColor = System.Drawing.Color.Transparent;
			this.rdbEhepartner.Location = new System.Drawing.Point(236, 4);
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
			this.rdbInteressent.Location = new System.Drawing.Point(138, 4);
			this.rdbInteressent.Name = "rdbInteressent";
			this.rdbInteressent.Size = new System.Drawing.Size(77, 17);
			this.rdbInteressent.TabIndex = 4;
			this.rdbInteressent.TabStop = true;
			this.rdbInteressent.Tag = "transparent";
			this.rdbInteressent.Text = "Interessent";
			this.rdbInteressent.UseVisualStyleBackColor = false;
			this.rdbInteressent.CheckedChanged += new System.EventHandler(this.rdbInteressent_CheckedChanged);
			//
			// label1
			//
			this.label1.Location = new System.Drawing.Point(6, 43);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(348, 76);
			this.label1.TabIndex = 6;
			this.label1.Text = "Bei einer angenommenen Inflationsrate von {0} ergeben\r\nsich in heutiger Kaufkraft folgende Barwerte der Nettobeiträge\r\nund" +
					" Nettorenten. Daraus errechnet sich ein Wirkungsgrad des\r\nInvestments von {1}.";
			//
			// label2
			//
			this.label2.Location = new System.Drawing.Point(6, 120);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(139, 22);
			this.label2.TabIndex = 7;
			this.label2.Text = "Barwert der Nettorenten";
			//
			// label4
			//
			this.label4.Location = new System.Drawing.Point(6, 150);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(152, 22);
			this.label4.TabIndex = 8;
			this.label4.Text = "Barwert der Nettobeiträge";
			//
			// label5
			//
			this.label5.Location = new System.Drawing.Point(6, 190);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(139, 22);
			this.label5.TabIndex = 9;
			this.label5.Text = "Wirkungsgrad";
			//
			// neBarwertNettorenten
			//
			appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neBarwertNettorenten.Appearance = appearance8;
			this.neBarwertNettorenten.AutoSize = false;
			this.neBarwertNettorenten.Location = new System.Drawing.Point(191, 120);
			this.neBarwertNettorenten.MaskInput = "{currency:-9.2}";
			this.neBarwertNettorenten.Name = "neBarwertNettorenten";
			this.neBarwertNettorenten.PromptChar = ' ';
			this.neBarwertNettorenten.ReadOnly = true;
			this.neBarwertNettorenten.Size = new System.Drawing.Size(152, 22);
			this.neBarwertNettorenten.TabIndex = 10;
			this.neBarwertNettorenten.TabNavigation =
			Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neBarwertNettorenten.TabStop = false;
			//
			// neBarwertNettobeitrag
			//
			appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neBarwertNettobeitrag.Appearance = appearance6;
			this.neBarwertNettobeitrag.AutoSize = false;
			this.neBarwertNettobeitrag.Location = new System.Drawing.Point(191, 150);
			this.neBarwertNettobeitrag.MaskInput = "{currency:-9.2}";
			this.neBarwertNettobeitrag.Name = "neBarwertNettobeitrag";
			this.neBarwertNettobeitrag.PromptChar = ' ';
			this.neBarwertNettobeitrag.ReadOnly = true;
			this.neBarwertNettobeitrag.Size = new System.Drawing.Size(152, 22);
			this.neBarwertNettobeitrag.TabIndex = 11;
			this.neBarwertNettobeitrag.TabNavigation =
			Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neBarwertNettobeitrag.TabStop = false;
			//
			// neWirkungsgrad
			//
			appearance4.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
			appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neWirkungsgrad.Appearance = appearance4;
			this.neWirkungsgrad.AutoSize = false;
			this.neWirkungsgrad.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
			this.neWirkungsgrad.DataFilter = percentageDataFilter1;
			this.neWirkungsgrad.Location = new System.Drawing.Point(191, 191);
			this.neWirkungsgrad.Margin = new System.Windows.Forms.Padding(0);
			this.neWirkungsgrad.MaskInput = "-nnnn.nn\\%";
			this.neWirkungsgrad.MaxValue = ((decimal) (10000));
			this.neWirkungsgrad.Name = "neWirkungsgrad";
			this.neWirkungsgrad.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
			this.neWirkungsgrad.PromptChar = ' ';
			this.neWirkungsgrad.ReadOnly = true;
			this.neWirkungsgrad.Size = new System.Drawing.Size(152, 22);
			this.neWirkungsgrad.TabIndex = 12;
			this.neWirkungsgrad.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neWirkungsgrad.TabStop = false;
			//
			// panel1
			//
			this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
			this.panel1.Location = new System.Drawing.Point(9, 181);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(334, 1);
			this.panel1.TabIndex = 13;
			//
			// cylinderColumnChart3DAngespartesKapitalWirkungsgrad1
			//
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Anchor =
			((System.Windows.Forms.AnchorStyles)
				(((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
							| System.Windows.Forms.AnchorStyles.Left)
						| System.Windows.Forms.AnchorStyles.Right))));
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.BackColor = System.Drawing.Color.FromArgb(255, 248, 220);
			paintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
			paintElement1.Fill = System.Drawing.Color.FromArgb(255, 248, 220);
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.PE = paintElement1;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X.Labels.Orientation =
			Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X.Labels.SeriesLabels.HorizontalAlign =
			System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X.Labels.SeriesLabels.Orientation =
			Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X.Labels.SeriesLabels.VerticalAlign =
			System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X.Labels.VerticalAlign =
			System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X.MajorGridLines.AlphaLevel = ((byte) (255));
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X.MajorGridLines.DrawStyle =
			Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X.MajorGridLines.Visible = true;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X.MinorGridLines.AlphaLevel = ((byte) (255));
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X.MinorGridLines.DrawStyle =
			Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X.MinorGridLines.Visible = false;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X.Visible = true;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X2.Labels.HorizontalAlign =
			System.Drawing.StringAlignment.Far;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X2.Labels.Orientation =
			Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X2.Labels.SeriesLabels.HorizontalAlign =
			System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X2.Labels.SeriesLabels.Orientation =
			Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X2.Labels.SeriesLabels.VerticalAlign =
			System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X2.Labels.VerticalAlign =
			System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X2.Labels.Visible = false;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X2.MajorGridLines.AlphaLevel = ((byte) 255);
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X2.MajorGridLines.DrawStyle =
			Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X2.MajorGridLines.Visible = true;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X2.MinorGridLines.AlphaLevel = ((byte) (255));
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X2.MinorGridLines.DrawStyle =
			Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X2.MinorGridLines.Visible = false;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.X2.Visible = false;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y.Labels.HorizontalAlign =
			System.Drawing.StringAlignment.Far;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y.Labels.ItemFormatString =
			"<DATA_VALUE:00.##>";
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y.Labels.Orientation =
			Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y.Labels.SeriesLabels.HorizontalAlign =
			System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y.Labels.SeriesLabels.Orientation =
			Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y.Labels.SeriesLabels.VerticalAlign =
			System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y.Labels.VerticalAlign =
			System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y.MajorGridLines.AlphaLevel = ((byte) (255));
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y.MajorGridLines.DrawStyle =
			Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y.MajorGridLines.Visible = true;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y.MinorGridLines.AlphaLevel = ((byte) (255));
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y.MinorGridLines.DrawStyle =
			Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y.MinorGridLines.Visible = false;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y.Visible = true;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y2.Labels.HorizontalAlign =
			System.Drawing.StringAlignment.Near;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y2.Labels.ItemFormatString =
			"<DATA_VALUE:00.##>";
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y2.Labels.Orientation =
			Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign =
			System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y2.Labels.SeriesLabels.Orientation =
			Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y2.Labels.SeriesLabels.VerticalAlign =
			System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y2.Labels.VerticalAlign =
			System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y2.Labels.Visible = false;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte) 255);
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y2.MajorGridLines.DrawStyle =
			Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y2.MajorGridLines.Visible = true;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte) (255));
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y2.MinorGridLines.DrawStyle =
			Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y2.MinorGridLines.Visible = false;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Y2.Visible = false;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z.Labels.HorizontalAlign =
			System.Drawing.StringAlignment.Near;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z.Labels.ItemFormatString = "";
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z.Labels.Orientation =
			Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z.Labels.SeriesLabels.HorizontalAlign =
			System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z.Labels.SeriesLabels.Orientation =
			Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z.Labels.SeriesLabels.VerticalAlign =
			System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z.Labels.VerticalAlign =
			System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z.MajorGridLines.AlphaLevel = ((byte) (255));
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z.MajorGridLines.DrawStyle =
			Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z.MajorGridLines.Visible = true;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z.MinorGridLines.AlphaLevel = ((byte) (255));
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z.MinorGridLines.DrawStyle =
			Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z.MinorGridLines.Visible = false;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z.Visible = false;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z2.Labels.HorizontalAlign =
			System.Drawing.StringAlignment.Near;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z2.Labels.ItemFormatString = "";
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z2.Labels.Orientation =
			Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign =
			System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z2.Labels.SeriesLabels.Orientation =
			Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z2.Labels.SeriesLabels.VerticalAlign =
			System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z2.Labels.VerticalAlign =
			System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z2.Labels.Visible = false;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte) 255);
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z2.MajorGridLines.DrawStyle =
			Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z2.MajorGridLines.Visible = true;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte) (255));
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z2.MinorGridLines.DrawStyle =
			Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z2.MinorGridLines.Visible = false;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Axis.Z2.Visible = false;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.ColorModel.AlphaLevel = ((byte) (150));
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Location = new System.Drawing.Point(360, 29);
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Name =
			"cylinderColumnChart3DAngespartesKapitalWirkungsgrad1";
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.Size = new System.Drawing.Size(347, 281);
			this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1.TabIndex = 14;
			//
			// Wirkungsgrad
			//
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.Controls.Add(this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1);
			this.Controls.Add(this.panel1);
			this.Controls.Add(this.neWirkungsgrad);
			this.Controls.Add(this.neBarwertNettobeitrag);
			this.Controls.Add(this.neBarwertNettorenten);
			this.Controls.Add(this.label5);
			this.Controls.Add(this.label4);
			this.Controls.Add(this.label2);
			this.Controls.Add(this.label1);
			this.Controls.Add(this.pnlInteressentEhepartner);
			this.Name = "Wirkungsgrad";
			this.Size = new System.Drawing.Size(707, 313);
			this.pnlInteressentEhepartner.ClientArea.ResumeLayout(false);
			this.pnlInteressentEhepartner.ClientArea.PerformLayout();
			this.pnlInteressentEhepartner.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neBarwertNettorenten)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neBarwertNettobeitrag)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neWirkungsgrad)).EndInit();
			this.panel1.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)
					(this.cylinderColumnChart3DAngespartesKapitalWirkungsgrad1)).EndInit();
			this.ResumeLayout(false);
		}

		#endregion
	}
}
