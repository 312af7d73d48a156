/*
 * A user control that lets the user pick analysis tables and a chart colour, then shows, prints or
 * saves a generated tables document. The constructor fills the colour combo, and setData runs
 * customInitialization, which deselects and hides recommended product entries the customer does
 * not qualify for. The button click, Print and Save each first require at least one selected entry
 * and then open the dialog built by getDokumentenAnsichtDOC. Only the button click copies the
 * chosen colour into PrintSettings; Print and Save instead set a dialog mode. The entries'
 * Selected and Visible flags live in the scenario's table data, and setBindings ties them to check
 * editors.
 */
using System;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Enums;
using Common_Base.Print;
using Common_Base.Types.Chart.Enums;
using Common_Print.Interfaces;
using Common_Print.TextGenerators;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Auswertung.Interfaces;
using Infragistics.Win.UltraWinEditors;
using Common_Core.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;

namespace Common_UI.Auswertung
{
	public partial class AuswertungTabellenBase : UIBasisControl, IAuswertungControl
	{
		public AuswertungTabellenBase()
		{
			InitializeComponent();
			// Without an application context the combo gets no data source and no user setting is
			// read, so it stays empty.
			if (AppContextProvider.getApplicationContext() != null)
			{
				cbDruckGrafiken.DisplayMember = "Value";
				cbDruckGrafiken.ValueMember = "Key";

				// Key holds the GraphicsColor value and Value its display text, so
				// cbDruckGrafiken.Value is a GraphicsColor that the click handler casts back.
				cbDruckGrafiken.DataSource = EnumTextPairProvider.getAvailableEnumsWithText
					(typeof(GraphicsColor));
				cbDruckGrafiken.Value =
					Common_Core.UserConfig.UserConfigManager.getInstance().getCustomSettings().
						getGrafikfarbe();
			}
		}

		/// <summary>
		/// customInitialization reads Kunde throughout, so a customer must be set before this is
		/// called.
		/// </summary>
		public void setData()
		{
			customInitialization();
		}
		private void btnTabellenAnzeigen_Click(object sender, EventArgs e)
		{
			if (!istMindestensEinEintragSelektiert()) return;
			// The cast expects a selected item in the combo; the colour is stored before the
			// document view is built.
			PrintSettings.getInstance().setGrafikfarbe((GraphicsColor)cbDruckGrafiken.Value);
			getDokumentenAnsichtDOC().ShowDialog(this);
		}
		/// <summary>
		/// The file name is built as Name_Vorname_Tabellen_Programmname_Berechnungsdatum. The
		/// generator class comes from the current program, is instantiated by reference, and must
		/// be a TXTextGenAuswertungTabellen, or the cast throws.
		/// </summary>
		private DokumentenAnsichtDOC getDokumentenAnsichtDOC()
		{
			DetailMaskePersonendaten.CheckPersonendaten(Kunde);
			// Processes pending window messages after the personal data check and before the
			// document is built.
			System.Windows.Forms.Application.DoEvents();

			string dateiname = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname()+"_Tabellen";
			dateiname = dateiname + "_" + Kunde.getAktuellesProgramm().getProgrammName();

			TXTextGenAuswertungTabellen generator =
				(TXTextGenAuswertungTabellen)ClassReference.instantiate(Kunde.getAktuellesProgramm().getAuswertungTabellenKlasse());
			// The generator is initialised here, before it is handed to the document view.
			generator.Init();

			dateiname = dateiname + "_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
			return new DokumentenAnsichtDOC("Tabellen", generator, dateiname, true, false);
		}
		/// <summary>
		/// An unmarried customer qualifies only through their own eligibility; a married one
		/// qualifies if either the customer or the partner does.
		/// </summary>
		private bool IsBAVFoerderfaehig()
		{
			if (!Kunde.isVerheiratet()) return Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.KUNDE);
			return Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.KUNDE) ||
				   Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PARTNER);

		}
		/// <summary>
		/// Each product block either deselects and hides its entries or only makes them visible
		/// again, leaving any earlier Selected state unchanged. Example: a retirement start age of
		/// 60 against an earliest funded Basisrente age of 62 hides and unchecks both Basisrente
		/// entries.
		/// </summary>
		protected virtual void customInitialization()
		{
			//BASISRENTE
			if (Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.KUNDE) <
				Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBasisrente())
			{
				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").Selected = false;
				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").Selected = false;

				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").Visible = false;
				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").Visible = false;
			}
			else
			{
				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").Visible = true;
				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").Visible = true;
			}

			//BAV
			if (!IsBAVFoerderfaehig())
			{
				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE I").Selected = false;
				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE I").Selected = false;

				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE I").Visible = false;
				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE I").Visible = false;

				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE II").Selected = false;
				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE II").Selected = false;

				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE II").Visible = false;
				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE II").Visible = false;
			}
			else
			{
				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE I").Visible = true;
				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE I").Visible = true;

				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE II").Visible = true;
				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE II").Visible = true;
			}


			//RIESTER
			if (!Kunde.getInteressent().isFoerderfaehig() && !istEhegatteFoerderfaehig() || Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.KUNDE) <
			Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterRiester())
			{
				// Because && binds tighter than ||, this runs when neither the customer nor the
				// spouse is eligible, or when the retirement start age lies below the earliest
				// funded Riester age.
				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_ANSPARPHASE").Selected = false;
				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_LEISTUNGSPHASE").Selected = false;

				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_ANSPARPHASE").Visible = false;
				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_LEISTUNGSPHASE").Visible = false;

			}
			else
			{
				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_ANSPARPHASE").Visible = true;
				Kunde.getSzenario().getAuswertungTabellenData().
					getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_LEISTUNGSPHASE").Visible = true;
			}
		}

		private bool istEhegatteFoerderfaehig()
		{
			// The spouse is only queried when the customer is married.
			return Kunde.isVerheiratet() && Kunde.getEhegatte().isFoerderfaehig();
		}

		#region IAuswertungControl Members

		public bool IsSaveable
		{
			get { return true; }
		}

		public bool IsPrintable
		{
			get { return true; }
		}

		public void Print()
		{
			if (!istMindestensEinEintragSelektiert()) return;
			var doc = getDokumentenAnsichtDOC();
			doc.DialogMode = UIDialogMode.PRINT;
			doc.ShowDialog(this);
		}

		public void Save()
		{
			if (!istMindestensEinEintragSelektiert()) return;
			var doc = getDokumentenAnsichtDOC();
			doc.DialogMode = UIDialogMode.SAVE;
			doc.ShowDialog(this);
		}

		/// <summary>
		/// Any existing binding stops the call, so repeated calls add no duplicate bindings for the
		/// same properties.
		/// </summary>
		protected void setBindings(UltraCheckEditor control, AuswertungDataObjekt data)
		{
			if (control.DataBindings.Count > 0) return;
			control.DataBindings.Add(new Binding("Checked", data, "Selected"));
			control.DataBindings.Add(new Binding("Text", data, "Text"));
			control.DataBindings.Add(new Binding("Visible", data, "Visible"));
			control.DataBindings.Add(new Binding("Enabled", data, "Enabled"));
		}
		/// <summary>
		/// Checks the retirement-situation list first, then the product list, and returns at the
		/// first selected item. If none is found, including when both lists are empty, a hint is
		/// shown and false makes the caller stop.
		/// </summary>
		protected virtual bool istMindestensEinEintragSelektiert()
		{
			foreach (var item in Kunde.getSzenario().getAuswertungTabellenData().getAnalysenVersorgungsituationAlter())
			{
				if (item.Selected) return true;
			}
			foreach (var item in Kunde.getSzenario().getAuswertungTabellenData().getAnalysenEmpfohleneVorsorgeprodukte())
			{
				if (item.Selected) return true;
			}

			new CustomMessageBox("Bitte wählen Sie mindestens einen Eintrag aus", "Hinweis").ShowDialog(this);
			return false;
		}

		#endregion
	}

}
