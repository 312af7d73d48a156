/*
 * Shows two questions as radio-button groups, writes each answer into a Produktempfehlung, and
 * once the model reports every question answered, shows a tab of product labels that each carry a
 * suitability image. setData stores the model and raises firststart, so the CheckedChanged
 * handlers ignore the changes fillGUI makes while loading; it then applies the exclusion rules and
 * clears the flag. A user click goes handler, then setFrage1 or setFrage2, then
 * setFragenAusschliessen, then fireUpdateGUI. The updating flag keeps fillGUI from running inside
 * itself. Reset clears the model and re-enables all six answer buttons, and the info buttons open
 * modal product dialogs.
 */
using System;
using System.Drawing;
using System.Resources;
using System.Windows.Forms;



using EvnoTo.Model.Types.Enums;
using EvnoTo.Model.SzenarioDaten;

using BaseUIPrint.Util;
using Common_Core.Util;
using Common_Base.Application;
using Common_UI.ApplicationImplementation.Base;
using EvnoTo.Util;

namespace DrateMex.CustomControls
{
    /// <summary>
    ///   Mittels dieses User-Controls zur Risikobereitschaft wird die gewählte Anlegertypstufe für das Szenario ausgewählt.
    ///   Die eingestellten Daten werden mittels "setData" and das User-Control übergeben.
    /// </summary>
    public partial class ctrlAnlegertypVALBEREL : UIBasisControl
    {

        // Produktempfehlung
        private Produktempfehlung produktempfehlung;


        // Merker, ob die GUI gerade befüllt wird
        private bool updating = false;

        // Merker, ob der erste Start vorbei ist um im Erststart bestimmte Events zu unterdrücken
        private bool firststart;

        /// <summary>
        /// Anlegertyp-User-Control 
        /// </summary>
        public ctrlAnlegertypVALBEREL()
        {
            // Creates every control, so it must come first. When there is no application context,
            // the constructor stops right after this call, and the labels keep their raw
            // placeholder text and get no images.
            InitializeComponent();

            // wenn über WinDesigner gerufen auf jeden Fall wird der Rest nicht ausgeführt
            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null) return;

            // Each label's designer text holds a {0:P0} placeholder. The numbers 1, 0.5 and 0
            // become 100 %, 50 % and 0 % FENTATIA fund share. This runs only once, because after
            // formatting the placeholder is gone.
            this.lblGNRAnteilProduktlinie2.Text = string.Format(this.lblGNRAnteilProduktlinie2.Text, 1m);
            this.lblGNRAnteilProduktlinie3.Text = string.Format(this.lblGNRAnteilProduktlinie3.Text, 0.5m);
            this.lblGNRAnteilProduktlinie4.Text = string.Format(this.lblGNRAnteilProduktlinie4.Text, 0m);

            // The three private plus labels get the same 100 %, 50 % and 0 % shares as the basic
            // plus labels above.
            this.lblXRPProduktlinie2.Text = string.Format(this.lblXRPProduktlinie2.Text, 1m);
            this.lblXRPProduktlinie3.Text = string.Format(this.lblXRPProduktlinie3.Text, 0.5m);
            this.lblXRPProduktlinie4.Text = string.Format(this.lblXRPProduktlinie4.Text, 0m);


            // The designer puts each legend image on the left, and the leading spaces in the
            // legend texts leave room for it.
            this.lblLegendeGEEIGNET2.Appearance.Image = ResourceHelper.getResourceImage("HAKENGRUEN.png");
            this.lblLegendeBEDINGTGEEIGNET2.Appearance.Image = ResourceHelper.getResourceImage("HAKENGELB.png");
            this.lblLegendeUNGEEIGNET2.Appearance.Image = ResourceHelper.getResourceImage("KREUZROT.png");

            // Visuelles Styling
            setVisualStyle();
        }


        /// <summary>
        ///   Diese Funktion wird zu Beginn des Forms aufgerufen, um die GUI-Felder mit einem Wert zu füllen.
        /// </summary>
        /// <param name="produktempfehlung"></param>
        public void setData(Produktempfehlung produktempfehlung, bool firststart,bool showFKP)
        {
            // With showFKP true, the FKP label and info button that the designer hides are shown.
            // Otherwise they stay hidden, and groupBox4 shrinks from 134 to 101 pixels, which cuts
            // off the row at y 92–96 where they sit.
            if (showFKP)
            {
                lblFKP.Visible = true;
                infoFKP.Visible = true;
            }
            else
            {
                groupBox4.Height = 101;
            }

            // The order matters. firststart is set before fillGUI, so the CheckedChanged events
            // raised by setting Checked do not write back into the model. The exclusion rules then
            // set the enabled states to match the loaded answers. Clearing the flag last lets
            // later clicks reach the model.
            this.produktempfehlung = produktempfehlung;
            this.firststart = firststart;
            this.fillGUI();
            setFragenAusschliessen();
            this.firststart = false;
        }


        /// <summary>
        ///   GUI auf Basis der statischen Member füllen
        /// </summary>
        public override void fillGUI()
        {
            // Setting Checked below raises CheckedChanged, and the handlers call fireUpdateGUI. If
            // that leads back here, this guard makes the nested call return at once.
            if (updating) return;
            updating = true;

            // Füllen der Radio-Buttons entsprechend der Fragen

            if ((produktempfehlung.getFrage1() != Produktempfehlung.eFrage1.NONE))
            {
                // Checking one button of the group automatically unchecks its siblings in the same
                // panel, so only the selected answer needs setting.
                switch (produktempfehlung.getFrage1())
                {
                    case Produktempfehlung.eFrage1.GARANTIE:

                        this.rbGarantie.Checked = true;
                        break;

                    case Produktempfehlung.eFrage1.AUSGEWOGEN:
                        this.rbAusgewogen.Checked = true;
                        break;

                    case Produktempfehlung.eFrage1.RENDITECHANCE:
                        this.rbRenditechance.Checked = true;
                        break;

                }

            }
            else
            {
                // With no answer, all three are unchecked so that no earlier selection stays
                // visible, for example after a reset.
                this.rbGarantie.Checked = false;
                this.rbAusgewogen.Checked = false;
                this.rbRenditechance.Checked = false;
            }



            // Question 2 follows the same pattern as question 1, with the three buttons in
            // pnlFrage3.
            if ((produktempfehlung.getFrage2() != Produktempfehlung.eFrage2.NONE))
            {
                switch (produktempfehlung.getFrage2())
                {
                    case Produktempfehlung.eFrage2.PRODUKTBEZOGEN:

                        this.rdbKapitalVALBEREL.Checked = true;
                        break;

                    case Produktempfehlung.eFrage2.KOMBINATION:
                        this.rdbKombination.Checked = true;
                        break;

                    case Produktempfehlung.eFrage2.SELBSTGEWAEHLT:
                        this.rdbSelbstGewaehlteAnlage.Checked = true;
                        break;

                }
            }
            else
            {
                this.rdbKapitalVALBEREL.Checked = false;
                this.rdbKombination.Checked = false;
                this.rdbSelbstGewaehlteAnlage.Checked = false;
            }

            // Suitability images are refreshed only in this branch. While an answer is missing,
            // the whole tab is hidden and lblHinweis asks for all answers instead.
            if (produktempfehlung.isAlleFragenBeantwortet())
            {
                this.setImageProduktLinie();
                ultraTabControl1.Visible = true;
                lblHinweis.Visible = false;
            }
            else
            {
                ultraTabControl1.Visible = false;
                lblHinweis.Visible = true;

            }
            updating = false;
        }

        private void setImageProduktLinie()
        {

            Common_Base_Calc.Types.Enums.Eignung res1 = this.produktempfehlung.getEignungProduktlinie(Produktlinie.PRODUKTLINIE1);
            Common_Base_Calc.Types.Enums.Eignung res2 = this.produktempfehlung.getEignungProduktlinie(Produktlinie.PRODUKTLINIE2);


            // Each label gets the image that Ampeleignung.getAmpel returns for its own suitability
            // value. The designer aligns these images to the right of the text.
            this.lblGNRAnteilProduktlinie2.Appearance.Image = Ampeleignung.getAmpel(this.produktempfehlung.getEignungGNRProduktlinie2());

            this.lblGNBbusiness.Appearance.Image = Ampeleignung.getAmpel(this.produktempfehlung.getEignungGNB()); 

            

            this.lblXRPProduktlinie2.Appearance.Image = Ampeleignung.getAmpel(this.produktempfehlung.getEignungGNP()); 



            Common_Base_Calc.Types.Enums.Eignung res3 = this.produktempfehlung.getEignungProduktlinie(Produktlinie.PRODUKTLINIE3);
            Common_Base_Calc.Types.Enums.Eignung res4 = this.produktempfehlung.getEignungProduktlinie(Produktlinie.PRODUKTLINIE4);



            this.lblGNRAnteilProduktlinie3.Appearance.Image = Ampeleignung.getAmpel(this.produktempfehlung.getEignungGNRProduktlinie3());

            this.lblXRPProduktlinie3.Appearance.Image = Ampeleignung.getAmpel(this.produktempfehlung.getEignungXRPProduktlinie3());


            this.lblGNRAnteilProduktlinie4.Appearance.Image = Ampeleignung.getAmpel(this.produktempfehlung.getEignungGNRProduktlinie4());

            this.lblXRPProduktlinie4.Appearance.Image = Ampeleignung.getAmpel(this.produktempfehlung.getEignungXRPProduktlinie4());
            // lblFKP is given the same suitability value as lblXRPProduktlinie4, so the two always
            // show the same image.
            this.lblFKP.Appearance.Image = Ampeleignung.getAmpel(this.produktempfehlung.getEignungXRPProduktlinie4());

        }





        // Eventhandler Reset Button
        private void btnReset_Click(object sender, EventArgs e)
        {
            // setFragenAusschliessen is not called here and may have left one question-2 button
            // disabled, so all six answer buttons are enabled explicitly.
            produktempfehlung.reset();
            rdbKapitalVALBEREL.Enabled = true;
            rdbKombination.Enabled = true;
            rdbSelbstGewaehlteAnlage.Enabled = true;

            rbAusgewogen.Enabled = true;
            rbGarantie.Enabled = true;
            rbRenditechance.Enabled = true;

            fireUpdateGUI();

        }





        // Anzeige Info Produktblatt

        private void btnInfoGRP1_Click(object sender, EventArgs e)
        {
            DrateMex.ApplicationFrames.Produktinformationen.ProduktinformationGRP infoCTRL =
                new DrateMex.ApplicationFrames.Produktinformationen.ProduktinformationGRP();
            infoCTRL.ShowDialog();
        }



        /// <summary>
        /// All three GNR info buttons share this handler, so each opens the same modal dialog.
        /// ShowDialog blocks until the user closes it.
        /// </summary>
        private void btnInfoGNR1_Click(object sender, EventArgs e)
        {
            DrateMex.ApplicationFrames.Produktinformationen.ProduktinformationGNR infoCTRL =
                new DrateMex.ApplicationFrames.Produktinformationen.ProduktinformationGNR();
            infoCTRL.ShowDialog();
        }


        /// <summary>
        /// Wired only to btnInfoGNB in the 2. Schicht group.
        /// </summary>
        private void btnInfoGNB_Click(object sender, EventArgs e)
        {
            DrateMex.ApplicationFrames.Produktinformationen.ProduktinformationGNB infoCTRL =
                new DrateMex.ApplicationFrames.Produktinformationen.ProduktinformationGNB();
            infoCTRL.ShowDialog();
        }


        /// <summary>
        /// All three XRP info buttons share this handler.
        /// </summary>
        private void btnInfoXRP1_Click(object sender, EventArgs e)
        {
            DrateMex.ApplicationFrames.Produktinformationen.ProduktinformationXRP infoCTRL =
                new DrateMex.ApplicationFrames.Produktinformationen.ProduktinformationXRP();
            infoCTRL.ShowDialog();
        }

        private void btnInfoAnlagephilosophie_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoProduktEmpfehlungAnlagephilosophie", "Anlagephilosophie", "Anlagephilosophie");
        }





        // Events
        private void rbSchwerpunkt_CheckedChanged(object sender, EventArgs e)
        {
            // Skips the changes made while setData fills the form, so loading the data does not
            // write it straight back into the model.
            if (this.firststart) return; // beim erstaufruf sollen die events unterdrückt werden

            RadioButton rb = (RadioButton)sender;

            // CheckedChanged fires both for the button losing the selection and for the one
            // gaining it. Only the newly checked button is handled, so the model is updated once
            // per click.
            if (rb.Checked)
            {
                // The sender is matched to its answer by control Name.
                if (rb.Name == rbGarantie.Name)
                {
                    produktempfehlung.setFrage1(Produktempfehlung.eFrage1.GARANTIE);
                }
                else if (rb.Name == rbAusgewogen.Name)
                {
                    produktempfehlung.setFrage1(Produktempfehlung.eFrage1.AUSGEWOGEN);
                }
                else if (rb.Name == rbRenditechance.Name)
                {
                    produktempfehlung.setFrage1(Produktempfehlung.eFrage1.RENDITECHANCE);
                }
               
                // The exclusions run before the refresh, so an answer that the new choice rules
                // out is already cleared from the model when the GUI is redrawn.
                this.setFragenAusschliessen();

                this.fireUpdateGUI();
            }
        }




        private void rbKapitalVALBEREL_CheckedChanged(object sender, EventArgs e)
        {
            if (this.firststart) return; // beim erstaufruf sollen die events unterdrückt werden

            RadioButton rb = (RadioButton)sender;

            if (rb.Checked)
            {
                if (rb.Name == rdbKapitalVALBEREL.Name)
                {
                    produktempfehlung.setFrage2(Produktempfehlung.eFrage2.PRODUKTBEZOGEN);

                };


                // These checks are independent ifs, but the three names differ, so at most one
                // matches.
                if (rb.Name == rdbKombination.Name)
                {
                    produktempfehlung.setFrage2(Produktempfehlung.eFrage2.KOMBINATION);
                };


                if (rb.Name == rdbSelbstGewaehlteAnlage.Name)
                {
                    produktempfehlung.setFrage2(Produktempfehlung.eFrage2.SELBSTGEWAEHLT);
                };

                this.setFragenAusschliessen();

                this.fireUpdateGUI();
            }
        }

        private void setFragenAusschliessen()
        {
            // Example: with Frage1 RENDITECHANCE and Frage2 PRODUKTBEZOGEN, Frage2 is reset to
            // NONE and the product-related button is disabled. Any other Frage1 enables that
            // button again.
            if ((produktempfehlung.getFrage1() == Produktempfehlung.eFrage1.RENDITECHANCE))
            {
                if (produktempfehlung.getFrage2() == Produktempfehlung.eFrage2.PRODUKTBEZOGEN)
                {
                    produktempfehlung.setFrage2(Produktempfehlung.eFrage2.NONE);
                }

                this.rdbKapitalVALBEREL.Enabled = false;
            }
            else
            {
                this.rdbKapitalVALBEREL.Enabled = true;
            }

            // GARANTIE rules out SELBSTGEWAEHLT in the same way. Frage1 holds only one value, so
            // at most one of the two question-2 buttons is disabled at a time.
            if (produktempfehlung.getFrage1()==Produktempfehlung.eFrage1.GARANTIE)
            {
                if (produktempfehlung.getFrage2()== Produktempfehlung.eFrage2.SELBSTGEWAEHLT)
                {
                    produktempfehlung.setFrage2(Produktempfehlung.eFrage2.NONE);
                }
                this.rdbSelbstGewaehlteAnlage.Enabled = false;
            }
            else
            {
                this.rdbSelbstGewaehlteAnlage.Enabled = true;
            }
        }

        /// <summary>
        /// Wired only to infoFKP, which is visible only after setData was called with showFKP true.
        /// </summary>
        private void infoButton1_Click(object sender, EventArgs e)
        {
            DrateMex.ApplicationFrames.Produktinformationen.ProduktinformationFKP infoCTRL =
              new DrateMex.ApplicationFrames.Produktinformationen.ProduktinformationFKP();
            infoCTRL.ShowDialog();
        }
    }
}
