/*
 * Extends the shared pension-entry control with a small options button that opens a separate
 * BasisrentenOptionen dialog. setData hands its arguments to the base class and builds that dialog
 * from the same arguments. fillGUI hides the button for the Einmalbeitrag contribution variant.
 */
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using Common_UI.CustomControls.Beitragserfassung;
using Tool_UI.FPR.ApplicationFrames;

namespace Tool_UI.FPR.CustomControls
{
	public partial class BasisrentenerfassungFPR : Basisrentenerfassung
	{
		/// <summary>
		/// Created anew by every setData call; btnOptionen_Click relies on setData having run
		/// first.
		/// </summary>
		private BasisrentenOptionen optionen;

		public BasisrentenerfassungFPR()
		{
			InitializeComponent();
			grpBeitrag.Text = "Beitrag Basisrente im ersten Sparjahr";
			groupBox1.Text = "Produktauswahl Basisrente";
			// Only the top margin changes, to 5; the Nettobeitrag panel then copies it so both
			// rows keep the same spacing.
			pnlGesamt.Margin = new Padding(pnlGesamt.Margin.Left, 5, pnlGesamt.Margin.Right, pnlGesamt.Margin.Bottom);
			pnlNettobeitrag.Margin = pnlGesamt.Margin;
			flowLayoutPanel1.Size = new System.Drawing.Size(469, 190);
		}

		public override void setData(VersorgungswegRente renteNeu, bool isProduktVarianteAenderbar, bool monatswerteNeu, bool showButtonSteuerersparnisNeu, bool showBeitragsvorgabeNeu, bool showProduktvarianteNeu, bool showButtonHoechstbeitragNeu, string fileNameInfoBox)
		{
			base.setData(renteNeu, isProduktVarianteAenderbar, monatswerteNeu, showButtonSteuerersparnisNeu, showBeitragsvorgabeNeu, showProduktvarianteNeu, showButtonHoechstbeitragNeu, fileNameInfoBox);
			optionen = new BasisrentenOptionen(renteNeu, isProduktVarianteAenderbar, monatswerteNeu, showButtonSteuerersparnisNeu, showBeitragsvorgabeNeu, showProduktvarianteNeu, showButtonHoechstbeitragNeu, fileNameInfoBox);
		}

		public override void fillGUI()
		{
			base.fillGUI();
			// Checked on every fillGUI call, so the button follows changes to the contribution
			// variant.
			btnOptionen.Visible = getRente().getBeitragsvariante() != Beitragsvariante.Einmalbeitrag;
		}

		private void btnOptionen_Click(object sender, System.EventArgs e)
		{
			// Modal: returns only when the dialog is closed.
			optionen.ShowDialog();
		}
	}
}
