/*
 * Fills a read-only comparison view from the current customer's scenario: totals for the annuity
 * loan on the left, totals for the fixed loan with pension insurance on the right, plus the
 * difference and its percentage. DataUpdated reads the scenario, writes each field, then chooses
 * the result sentence and label wording by comparing the two net expenditures. A flag stops the
 * fill from re-entering itself. The detail button opens a payment-stream dialog.
 */
using System;
using System.Windows.Forms;
using Infragistics.Win;
using Common_UI.ApplicationImplementation.Base;
using EvraRia.Util;
using Common_UI.Components.Input;
using Tool_Core.BRASANOR.Model.SzenarioDaten;
using Tool_UI.BRASANOR.ApplicationFrames;

namespace Tool_UI.BRASANOR.ApplicationControls
{
    public partial class Empfehlung : UIBasis
    {
        /// <summary>
        /// True only while DataUpdated runs; a nested call during that time returns at once, so the
        /// fill cannot recurse.
        /// </summary>
        private bool updating;

        /// <summary>
        /// Replaced on every DataUpdated call; the cast throws if the customer's scenario is not a
        /// BRASANORSzenario.
        /// </summary>
        BRASANORSzenario szenario;



        public Empfehlung()
            : base()
        {
            InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);

        }


        public override void DataUpdated()
        {
            // Re-entry guard, checked before the flag is set.
            if ( updating ) {
                return;
            }
            updating = true;
            try {

            this.szenario = ( BRASANORSzenario ) Kunde.getSzenario();

            this.neSummeTilgungenAnnuitaet.Value = szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeTilgung();
            this.neSummeZinsenAnnuitaet.Value = szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeZinsen();
            this.neSteuerabzugAnnuitaet.Value = szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeSteuerabzugZinsen();
            this.neNettoaufwandAnnuitaetenDarlehen.Value = szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeNettoaufwand();
            this.neSummeTilgungenRentenversicherung.Value = szenario.getRentenversicherung().getSummeNoetigeBeitraegeVersicherung();
            this.neSummeZinsenRentenversicherung.Value = szenario.getFestDarlehenUndVersicherung().getSummeZinsen();
            this.neSteuerabzugRentenversicherung.Value = szenario.getFestDarlehenUndVersicherung().getSummeSteuerabzug();
            this.neNettoaufwandRentenversicherung.Value = szenario.getFestDarlehenUndVersicherung().getSummeNettoaufwand();
            this.neMinderaufwandFestdarlehen.Value = szenario.getFestDarlehenUndVersicherung().getSummeMinderaufwand();
            // Only the magnitude is used, because the sentence already says which product costs
            // less. For example, a difference of -20,000 is shown as 20,000.
            decimal tmp = Math.Abs(szenario.getFestDarlehenUndVersicherung().getSummeMinderaufwand());
            // Uses a strict comparison, so equal net expenditures fall into the fixed-loan
            // wording. For example, 120,000 against 100,000 selects the annuity-loan sentence and
            // switches the labels to Mehraufwand and Nachteil.
            if(szenario.getFestDarlehenUndVersicherung().getSummeNettoaufwand() > szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeNettoaufwand()){
                this.lblErgebnis.Text = "Unter Berücksichtigung der eingegebenen Versicherungsdaten und unter der hypothetischen Annahme eines gleich bleibenden Steuersatzes für den gesamten Berechnungszeitraum, sowie der Anerkennung steuerlicher Abzüge für geleistete Zinsen ist beim Annuitätendarlehen für die gesamte Versicherungsdauer insgesamt ein um "+FormatJN.EUROWertLong(tmp)+" niedrigerer Nettoaufwand zu erbringen.";
                this.lblMinderAufwand.Text = "Mehraufwand";
                this.lblVorteil.Text = "prozentualer Nachteil";
            }else{
                this.lblErgebnis.Text = "Unter Berücksichtigung der eingegebenen Versicherungsdaten und unter der hypothetischen Annahme eines gleich bleibenden Steuersatzes für den gesamten Berechnungszeitraum, sowie der Anerkennung steuerlicher Abzüge für geleistete Zinsen ist beim Festdarlehen mit Rentenversicherung für die gesamte Versicherungsdauer insgesamt ein um "+FormatJN.EUROWertLong(tmp)+" niedrigerer Nettoaufwand zu erbringen.";
                this.lblMinderAufwand.Text = "Minderaufwand";
                this.lblVorteil.Text = "prozentualer Vorteil";
            }
            // The same value is shown in both branches; only the label beside it marks it as an
            // advantage or a disadvantage.
            this.neProzentualerVorteil.Value = szenario.getFestDarlehenUndVersicherung().getProzentSummeMinderaufwand();




            // Runs inside the try block, so the flag stays set while validation runs.
            checkValidation();

            } finally {
                // The flag is reset even after an exception; without this, every later update
                // would return early.
                this.updating = false;
            }
        }




        private void btnDetailInformationen_Click( object sender, EventArgs e )
        {
            // A new dialog is created on each click and shown modally, owned by this control.
            new ZahlungsStroeme().ShowDialog( this );

        }


    }
}
