/*
 * Specialises the shared evaluation control to show one generated report. On load it checks the
 * personal data, copies the user's cover-page and chart-colour choices into the print settings,
 * and builds the report in an embedded document view.
 */
using System.Windows.Forms;
using Common_Base.Print;
using Common_Core.UserConfig;
using Common_Print.TextGenerators;
using Common_UI.ApplicationFrames;

namespace Tool_UI.TALVANEX.ApplicationControls
{
	public partial class Auswertung : Common_UI.ApplicationControls.Auswertung
	{
		public Auswertung()
		{
			InitializeComponent();
			// Hidden by tab key; the designer also moves its page off-screen.
			utabCtrlAuswertung.Tabs["utabTabellen"].Visible = false;
			this.setVisualStyle();
		}

		protected override void initAuswertung()
		{
			// Processes pending window messages before the base class builds the evaluation.
			System.Windows.Forms.Application.DoEvents();
			base.initAuswertung();
		}

		protected override void Auswertung_Load(object sender, System.EventArgs e)
		{
			base.Auswertung_Load(sender, e);
			DetailMaskePersonendaten.CheckPersonendaten(Kunde);
			// Kept hidden while the report is generated and shown again once it is done.
			dokumentenAnsicht1.Visible = false;
			// Set before GenerateReport so the report uses these choices.
			PrintSettings.getInstance().setDeckblattVariante(UserConfigManager.getInstance().getCustomSettings().getDeckblatt());
			PrintSettings.getInstance().setGrafikfarbe(UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe());
			dokumentenAnsicht1.TextGenerator = GetTXTextGenReport();
			// Prospect name and programme name joined by an underscore.
			dokumentenAnsicht1.DocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getAktuellesProgramm().getProgrammName();
			dokumentenAnsicht1.UseDisclaimer = true;
			dokumentenAnsicht1.GenerateReport();
			dokumentenAnsicht1.Visible = true;
		}

		private TXTextGenReportBasis GetTXTextGenReport()
		{
			return new TXTextGenReportBasis();
		}
	}
}
