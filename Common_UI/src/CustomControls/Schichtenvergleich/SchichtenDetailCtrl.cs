/*
 * Shows how well four pension types (private, Riester, bAV, Basisrente) fit seven
 * retirement-savings questions. For each question it shows a sentence built from the customer's
 * answer, a suitability image per pension type, and an overall image per type. The constructor
 * builds the designer layout and, only when an application context exists, registers key handling,
 * applies the visual style and loads the three legend images. setData is never called from the
 * constructor, so the owner must call it to fill labels and images from the current scenario's
 * Anlagewuensche, and call it again after the answers change. The info buttons, wired in the
 * designer, each open a fixed info box through openInfoBox.
 */
using System;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Core.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using Common_Core.Util;
using Infragistics.Win.UltraWinEditors;

namespace Common_UI.CustomControls.Schichtenvergleich
{
    public partial class SchichtenDetailCtrl : UIBasisControl
    {
        /// <summary>
        /// InitializeComponent must run first, because Init and setData write into the controls it
        /// creates.
        /// </summary>
        public SchichtenDetailCtrl()
        {
            InitializeComponent();

            // Without an application context the constructor stops after building the layout. The
            // control then has no key handlers, no style and blank legend images, while every
            // other member stays usable.
            if (AppContextProvider.getApplicationContext() == null)
                return;
            registerKeyEventHandler(this);
            setVisualStyle();
            Init();
        }

        /// <summary>
        /// Fills the legend picture boxes; the legend labels sit beside them by position.
        /// pcbUngeeignet at y 439 pairs with "nicht empfehlenswert", pcbBedingtgeeignet at 472 with
        /// "eingeschränkt empfehlenswert", and pcbGeeignet at 504 with "empfehlenswert".
        /// </summary>
        private void Init()
        {
            this.pcbUngeeignet.Image = ResourceHelper.getResourceImage("KREUZROT.png");
            this.pcbBedingtgeeignet.Image = ResourceHelper.getResourceImage("HAKENGELB.png");
            this.pcbGeeignet.Image = ResourceHelper.getResourceImage("HAKENGRUEN.png");

        }

        /// <summary>
        /// Only toggles the Riester column panel inside the flow-layout container. setData still
        /// writes the Riester images while it is hidden, so showing it again displays current
        /// values without another setData call.
        /// </summary>
        public void SetVisibilityRiester(bool visible)
        {
            pnlRiester.Visible = visible;
        }

        /// <summary>
        /// Reads the Anlagewuensche once and uses that single object for every label, image and the
        /// hint. Each call overwrites the designer captions of lblFrage1 to lblFrage7, so those
        /// captions are only seen before the first call.
        /// </summary>
        public void setData()
        {
            Anlagewuensche anlagewuensche = Kunde.getSzenario().getAnlagewuensche();
            // Question 1 is the only one with three answer values; any status other than RENTE,
            // KAPITAL or RENTEUNDKAPITAL falls to the default text.
            switch (anlagewuensche.getFrage1())
            {
                case Anlagewuensche.STATUS.RENTE:
                    lblFrage1.Text = "Ihre bevorzugte Leistung im Ruhestand: Rente";
                    break;
                case Anlagewuensche.STATUS.KAPITAL:
                    lblFrage1.Text = "Ihre bevorzugte Leistung im Ruhestand: Kapital";
                    break;
                case Anlagewuensche.STATUS.RENTEUNDKAPITAL:
                    lblFrage1.Text = "Ihre bevorzugte Leistung im Ruhestand: Rente und Kapital";
                    break;
                default:
                    lblFrage1.Text = "Frage ist unbeantwortet, keine Empfehlung möglich.";
                    break;
            }
            // Questions 2 to 5 share one pattern: SehrWichtig or WenigerWichtig picks the
            // sentence, and every other status, including one from another question's set, shows
            // the unanswered text.
            switch (anlagewuensche.getFrage2())
            {
                case Anlagewuensche.STATUS.SehrWichtig:
                    lblFrage2.Text = "Der Kapitalrückfluss im Todesfall ist Ihnen sehr wichtig.";
                    break;
                case Anlagewuensche.STATUS.WenigerWichtig:
                    lblFrage2.Text = "Der Kapitalrückfluss im Todesfall ist Ihnen weniger wichtig.";
                    break;
                default:
                    lblFrage2.Text = "Frage ist unbeantwortet, keine Empfehlung möglich.";
                    break;
            }
            switch (anlagewuensche.getFrage3())
            {
                case Anlagewuensche.STATUS.SehrWichtig:
                    lblFrage3.Text = "Die Vererbbarkeit außerhalb des Familienkreises ist Ihnen sehr wichtig.";
                    break;
                case Anlagewuensche.STATUS.WenigerWichtig:
                    lblFrage3.Text = "Die Vererbbarkeit außerhalb des Familienkreises ist Ihnen weniger wichtig.";
                    break;
                default:
                    lblFrage3.Text = "Frage ist unbeantwortet, keine Empfehlung möglich.";
                    break;
            }
            switch (anlagewuensche.getFrage4())
            {
                case Anlagewuensche.STATUS.SehrWichtig:
                    lblFrage4.Text = "Die freie Verfügbarkeit des Geldes ist Ihnen sehr wichtig.";
                    break;
                case Anlagewuensche.STATUS.WenigerWichtig:
                    lblFrage4.Text = "Die freie Verfügbarkeit des Geldes ist Ihnen weniger wichtig.";
                    break;
                default:
                    lblFrage4.Text = "Frage ist unbeantwortet, keine Empfehlung möglich.";
                    break;
            }
            switch (anlagewuensche.getFrage5())
            {
                case Anlagewuensche.STATUS.SehrWichtig:
                    lblFrage5.Text = "Der Schutz der Altersvorsorge vor Hartz IV ist Ihnen sehr wichtig.";
                    break;
                case Anlagewuensche.STATUS.WenigerWichtig:
                    lblFrage5.Text = "Der Schutz der Altersvorsorge vor Hartz IV ist Ihnen weniger wichtig.";
                    break;
                default:
                    lblFrage5.Text = "Frage ist unbeantwortet, keine Empfehlung möglich.";
                    break;
            }
            // Question 6 is answered with Ja or Nein, the others with SehrWichtig or WenigerWichtig.
            switch (anlagewuensche.getFrage6())
            {   
                case Anlagewuensche.STATUS.Ja:
                    lblFrage6.Text = "Ihnen sind staatliche Förderungen wichtiger als Flexibilität.";
                    break;
                case Anlagewuensche.STATUS.Nein:
                    lblFrage6.Text = "Ihnen sind staatliche Förderungen nicht wichtiger als Flexibilität.";
                    break;
                default:
                    lblFrage6.Text = "Frage ist unbeantwortet, keine Empfehlung möglich.";
                    break;
            }
            // Unlike the other questions, both question 7 sentences come from Anlagewuensche
            // getters rather than literals, so changing that wording means changing those getters.
            switch (anlagewuensche.getFrage7())
            {
                case Anlagewuensche.STATUS.SehrWichtig:
                    lblFrage7.Text = anlagewuensche.getText_SCHICHTENVERGLEICH_FRAGE7_SEHRWICHTIG();
                    break;
                case Anlagewuensche.STATUS.WenigerWichtig:
                    lblFrage7.Text = anlagewuensche.getText_SCHICHTENVERGLEICH_FRAGE7_WENIGERWICHTIG();
                    break;
                default:
                    lblFrage7.Text = "Frage ist unbeantwortet, keine Empfehlung möglich.";
                    break;
            }
            // Each cell passes the answer, the pension type and the question number to getEignung,
            // then maps the result to an image with getAmpel. The number must match the question
            // whose answer is passed. For example, pcbPrivatFrage3 uses getFrage3() with 3;
            // passing a different number with that answer would rate it under another question.
            pcbPrivatFrage1.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage1(), Rententyp.Private_Vorsorge, 1)));
            pcbPrivatFrage2.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage2(), Rententyp.Private_Vorsorge, 2)));
            pcbPrivatFrage3.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage3(), Rententyp.Private_Vorsorge, 3)));
            pcbPrivatFrage4.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage4(), Rententyp.Private_Vorsorge, 4)));
            pcbPrivatFrage5.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage5(), Rententyp.Private_Vorsorge, 5)));
            pcbPrivatFrage6.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage6(), Rententyp.Private_Vorsorge, 6)));
            pcbPrivatFrage7.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage7(), Rententyp.Private_Vorsorge, 7)));

            // The overall image comes from its own getter on Anlagewuensche and is not derived
            // here from the seven cells above it.
            pcbPrivatErgebnis.Image = BaseUIPrint.Util.Ampeleignung.getAmpel(anlagewuensche.getPrivateVersorgung());
            // The Riester column repeats the same seven-question pattern with
            // Rententyp.Riester_Rente, and it is filled even when SetVisibilityRiester has hidden
            // the panel.
            pcbRiesterFrage1.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage1(), Rententyp.Riester_Rente, 1)));
            pcbRiesterFrage2.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage2(), Rententyp.Riester_Rente, 2)));
            pcbRiesterFrage3.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage3(), Rententyp.Riester_Rente, 3)));
            pcbRiesterFrage4.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage4(), Rententyp.Riester_Rente, 4)));
            pcbRiesterFrage5.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage5(), Rententyp.Riester_Rente, 5)));
            pcbRiesterFrage6.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage6(), Rententyp.Riester_Rente, 6)));
            pcbRiesterFrage7.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage7(), Rententyp.Riester_Rente, 7)));

            pcbRiesterErgebnis.Image = BaseUIPrint.Util.Ampeleignung.getAmpel(anlagewuensche.getRiesterRente());
            // In the designer, the bAV and Basisrente fields are declared in mixed order; only the
            // name decides which row a picture box belongs to, and its Location places it on that
            // row (y 56 for question 1, up to 320 for question 7).
            pcbbAVFrage1.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage1(), Rententyp.Betriebliche_Altersvorsorge, 1)));
            pcbbAVFrage2.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage2(), Rententyp.Betriebliche_Altersvorsorge, 2)));
            pcbbAVFrage3.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage3(), Rententyp.Betriebliche_Altersvorsorge, 3)));
            pcbbAVFrage4.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage4(), Rententyp.Betriebliche_Altersvorsorge, 4)));
            pcbbAVFrage5.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage5(), Rententyp.Betriebliche_Altersvorsorge, 5)));
            pcbbAVFrage6.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage6(), Rententyp.Betriebliche_Altersvorsorge, 6)));
            pcbbAVFrage7.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage7(), Rententyp.Betriebliche_Altersvorsorge, 7)));

            pcbbAVErgebnis.Image = BaseUIPrint.Util.Ampeleignung.getAmpel(anlagewuensche.getBetrieblichAlterversorgung());

            pcbBasisFrage1.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage1(), Rententyp.Basisversorgung, 1)));
            pcbBasisFrage2.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage2(), Rententyp.Basisversorgung, 2)));
            pcbBasisFrage3.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage3(), Rententyp.Basisversorgung, 3)));
            pcbBasisFrage4.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage4(), Rententyp.Basisversorgung, 4)));
            pcbBasisFrage5.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage5(), Rententyp.Basisversorgung, 5)));
            pcbBasisFrage6.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage6(), Rententyp.Basisversorgung, 6)));
            pcbBasisFrage7.Image = BaseUIPrint.Util.Ampeleignung.getAmpel((anlagewuensche.getEignung(anlagewuensche.getFrage7(), Rententyp.Basisversorgung, 7)));

            pcbBasisErgebnis.Image = BaseUIPrint.Util.Ampeleignung.getAmpel(anlagewuensche.getBasisrente());

            // Both branches set Visible explicitly, so the hint disappears once all questions are
            // answered and reappears if a later call finds one unanswered.
            if (anlagewuensche.isAlleFragenBeantwortet())
            {
                lblHinweis.Visible = false;
            }
            else
            {
                lblHinweis.Visible = true;
            }
        }

        /// <summary>
        /// Each info handler passes openInfoBox a fixed identifier string, a title text and "Info".
        /// The identifiers differ per pension type, so each button opens its own box.
        /// </summary>
        private void infoPrivateRente_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoAnlagewuenschePrivateVersorgung", "Private Vorsorge", "Info");
        }

        private void infoRiester_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoAnlagewuenscheRiester", "Riester Rente", "Info");
        }

        private void infoBAV_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoAnlagewuenscheBetrieblicheAltersversorgung", "Betriebliche Altersversorgung", "Info");
        }

        private void infoBasisrente_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoAnlagewuenscheBasisrente", "Basisrente", "Info");
        }

        /// <summary>
        /// This handler belongs to the button beside the "Gesamtergebnis" label, outside the four
        /// column panels, and opens its own box.
        /// </summary>
        private void infoGesamtergebnis_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoDetailauswertungGesamtergebnis", "Ermittlung Gesamtergebnis", "Info");
        }
    }
}
