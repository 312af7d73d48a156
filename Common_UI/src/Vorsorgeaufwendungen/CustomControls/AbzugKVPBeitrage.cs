/*
 * Shows a read-only breakdown of deductible health, care and other provident contributions.
 * setData copies amounts from the input and the computed output into currency fields that are
 * read-only and skipped by Tab, so this control calculates nothing itself.
 */
using System.Windows.Forms;
using ZaldeNor.Vorsorgeaufwendungen.AD2010;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
namespace Common_UI.Vorsorgeaufwendungen.CustomControls
{
	/// <summary>
	/// Summary description for AbzugKVPBeitrage.
	/// </summary>
	public partial class AbzugKVPBeitrage : Common_UI.ApplicationImplementation.Base.UIBasisControl
	{
		

		#region Constructor
		public AbzugKVPBeitrage()
		{
			InitializeComponent();			
		}
		#endregion

		#region public Methods
		/// <summary>
		/// Until this runs, the fields stay empty and the maximum label shows its placeholder text;
		/// calling it again overwrites every value.
		/// </summary>
		public void setData(IInputVorsorgeaufwendungen2010 input, OutputVorsorgeaufwendungen2010 output)
		{
            decimal value = input.getBeitragKrankenPflegeVersicherungGerundet();
			this.naBeitraegeKrankenPflegeversicherung.Value = value;
			this.naNichtAbzugsfaehigerKrankenVersicherungsbeitrag.Value = input.getNichtAbzugsfaehigeKrankenPflegeVersicherung();
			this.naBeitragKrankenPflegeVersicherungBasistarif.Value = output.getAbzugsfaehigeKrankenPflegeversicherung2010();
			this.naBeitragSonstigeVorsorgeaufwendungen.Value = input.getBeitraegeAllerSonstigenVorsorgeaufwendungen();
			// C0 formats the maximum as currency with no decimals in the current culture, for
			// example 1900 as "1.900 €" under de-DE.
			this.lblSonstigeVorsorgeaufwendungenHoechstBuergerEntlGNummer3a.Text = string.Format("(2) davon abzugsfähig (max. {0:C0})", input.getMaximalAbzugsfaehigeSonstigeVorsorgeaufwendungen());
			this.naSonstigeVorsorgeaufwendungenBuergerEntlGNummer3a.Value = output.getMaximalAbzugsfaehigeSonstigeVorsorgeaufwendungen2010();
			this.naSonstigeVorsorgeaufwendungenBuergerEntlG.Value = output.getAbzugsfaehigeSonstigeAltersvorsorgeaufwendungen2010();

		}
		#endregion
	}
}
