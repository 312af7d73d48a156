using System;
using Common_Core.Model.SzenarioDaten;
using Common_UI.ButtonControls;

namespace Common_UI.ApplicationFrames.Beitragserfassungen
{
    /// <summary>
    /// Contribution entry of a basic pension (Basisrente): the entries of a private pension
    /// contract, with the tax saving shown on request and an info button for the given help text
    /// (e.g. on the reduction amount).
    /// </summary>
    public class ErfassungBasisrente : ErfassungPrivateRente
    {
        private readonly string infoIdentifier;
        private InfoButton btnInfo;

        public ErfassungBasisrente(VersorgungswegRente rente, bool isProduktVarianteAenderbar, bool monatswerte,
            bool showSteuerersparnis, bool showBeitragsvorgabe, bool showProduktvariante, bool showHoechstbeitrag,
            string infoIdentifier)
            : base(rente, isProduktVarianteAenderbar, monatswerte, showProduktvariante)
        {
            this.infoIdentifier = infoIdentifier;
            pnlSteuerersparnis.Visible = showSteuerersparnis;

            btnInfo = new InfoButton();
            btnInfo.Location = new System.Drawing.Point(8, btnOk.Top);
            btnInfo.Visible = !string.IsNullOrEmpty(infoIdentifier);
            btnInfo.Click += btnInfo_Click;
            Controls.Add(btnInfo);
        }

        private void btnInfo_Click(object sender, EventArgs e)
        {
            openInfoBox(infoIdentifier, "Basisrente", "Information");
        }
    }
}
