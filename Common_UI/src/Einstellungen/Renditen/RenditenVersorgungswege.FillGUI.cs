/*
 * Configures and fills a settings control whose numeric editors show, per product variant, the
 * figures for up to four pension channels in a savings-phase group, plus two payout-phase rates.
 * setValues is the entry point: it hides the variant panels that are not needed and shrinks the
 * enclosing flow panels to match. It then passes the values to setRenditen, makes the editors
 * read-only if asked, and calls fillGUI. fillGUI asks the application configuration about each
 * channel and either fills that channel's editors through a helper or hides its flow panel. The
 * fill helpers read everything through getRenditen(), so they must run after setRenditen, and
 * setValues keeps that order.
 */
using Common_Base;
using Common_Base.Application;
using Common_Base.Config;
using Common_Core.Model.Basisdaten;
using Infragistics.Win.UltraWinEditors;
using System.ComponentModel;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;

namespace Common_UI.Einstellungen.Renditen
{
    public partial class RenditenVersorgungswege : UIBasisControl
    {
        /// <summary>
        /// Prepares the layout for a number of variants given by anzahlRenditen, then loads and
        /// shows the values. With anzahlRenditen 1, only the panels of the single variant named by
        /// produktVariante stay visible. With 2 to 4, the first anzahlRenditen variants stay
        /// visible and the rest are hidden. Any other count leaves every panel as it is. The layout
        /// changes are applied relative to the control's current state rather than reset first.
        /// </summary>
        public void setValues(Common_Core.Model.Basisdaten.Renditen renditenWerte, int anzahlRenditen, int produktVariante, bool isReadOnly)
        {
            // In the forms designer, nothing is hidden or resized and no values are loaded, so the
            // designer shows every panel.
            if (this.DesignMode)
            {
                return;
            }

            // Without an application context, the method returns before any layout change, before
            // setRenditen and before fillGUI, so the control keeps its previous state and content.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            // In the single-variant mode, produktVariante picks the one variant whose panels
            // remain visible. Unlike modes 2 to 4, no flow panel heights are reduced here.
            if (anzahlRenditen == 1)
            {
                // A produktVariante outside 1 to 5 matches no case, so no panel is hidden, but
                // AutoScroll below is still switched off.
                switch (produktVariante)
                {
                    // Example: produktVariante 1 keeps the four variant-1 panels and hides the
                    // variant-2 panels of all four channels. It hides variants 3 to 5 of the three
                    // channels other than LV, because LV has panels only for variants 1 and 2, so
                    // each case hides 13 or 14 panels.
                    case 1:
                        pnlBasisrenteProduktVariante2.Visible = false;
                        pnlLVProduktVariante2.Visible = false;
                        pnlPrivateRenteProduktVariante2.Visible = false;
                        pnlRiesterProduktVariante2.Visible = false;
                        pnlBasisrenteProduktVariante3.Visible = false;
                        pnlPrivateRenteProduktVariante3.Visible = false;
                        pnlRiesterProduktVariante3.Visible = false;
                        pnlBasisrenteProduktVariante4.Visible = false;
                        pnlPrivateRenteProduktVariante4.Visible = false;
                        pnlRiesterProduktVariante4.Visible = false;
                        pnlBasisrenteProduktVariante5.Visible = false;
                        pnlPrivateRenteProduktVariante5.Visible = false;
                        pnlRiesterProduktVariante5.Visible = false;
                        break;
                    // Keeps the variant-2 panels of all four channels and hides variant 1 of all
                    // four, plus variants 3 to 5 of Basisrente, PrivateRente and Riester.
                    case 2:
                        pnlBasisrenteProduktVariante1.Visible = false;
                        pnlLVProduktVariante1.Visible = false;
                        pnlPrivateRenteProduktVariante1.Visible = false;
                        pnlRiesterProduktVariante1.Visible = false;
                        pnlBasisrenteProduktVariante3.Visible = false;
                        pnlPrivateRenteProduktVariante3.Visible = false;
                        pnlRiesterProduktVariante3.Visible = false;
                        pnlBasisrenteProduktVariante4.Visible = false;
                        pnlPrivateRenteProduktVariante4.Visible = false;
                        pnlRiesterProduktVariante4.Visible = false;
                        pnlBasisrenteProduktVariante5.Visible = false;
                        pnlPrivateRenteProduktVariante5.Visible = false;
                        pnlRiesterProduktVariante5.Visible = false;
                        break;
                    // From variant 3 upward there is no LV panel to keep, so both LV panels are
                    // hidden along with every other variant of the remaining channels.
                    case 3:
                        pnlBasisrenteProduktVariante1.Visible = false;
                        pnlLVProduktVariante1.Visible = false;
                        pnlPrivateRenteProduktVariante1.Visible = false;
                        pnlRiesterProduktVariante1.Visible = false;
                        pnlBasisrenteProduktVariante2.Visible = false;
                        pnlLVProduktVariante2.Visible = false;
                        pnlPrivateRenteProduktVariante2.Visible = false;
                        pnlRiesterProduktVariante2.Visible = false;
                        pnlBasisrenteProduktVariante4.Visible = false;
                        pnlPrivateRenteProduktVariante4.Visible = false;
                        pnlRiesterProduktVariante4.Visible = false;
                        pnlBasisrenteProduktVariante5.Visible = false;
                        pnlPrivateRenteProduktVariante5.Visible = false;
                        pnlRiesterProduktVariante5.Visible = false;
                        break;
                    case 4:
                        pnlBasisrenteProduktVariante1.Visible = false;
                        pnlLVProduktVariante1.Visible = false;
                        pnlPrivateRenteProduktVariante1.Visible = false;
                        pnlRiesterProduktVariante1.Visible = false;
                        pnlBasisrenteProduktVariante2.Visible = false;
                        pnlLVProduktVariante2.Visible = false;
                        pnlPrivateRenteProduktVariante2.Visible = false;
                        pnlRiesterProduktVariante2.Visible = false;
                        pnlBasisrenteProduktVariante3.Visible = false;
                        pnlPrivateRenteProduktVariante3.Visible = false;
                        pnlRiesterProduktVariante3.Visible = false;
                        pnlBasisrenteProduktVariante5.Visible = false;
                        pnlPrivateRenteProduktVariante5.Visible = false;
                        pnlRiesterProduktVariante5.Visible = false;
                        break;
                    // Case 5 hides variants 1 to 4 and keeps only variant 5 of Basisrente,
                    // PrivateRente and Riester. LV shows nothing here because both of its panels
                    // are hidden.
                    case 5:
                        pnlBasisrenteProduktVariante1.Visible = false;
                        pnlLVProduktVariante1.Visible = false;
                        pnlPrivateRenteProduktVariante1.Visible = false;
                        pnlRiesterProduktVariante1.Visible = false;
                        pnlBasisrenteProduktVariante2.Visible = false;
                        pnlLVProduktVariante2.Visible = false;
                        pnlPrivateRenteProduktVariante2.Visible = false;
                        pnlRiesterProduktVariante2.Visible = false;
                        pnlBasisrenteProduktVariante3.Visible = false;
                        pnlPrivateRenteProduktVariante3.Visible = false;
                        pnlRiesterProduktVariante3.Visible = false;
                        pnlBasisrenteProduktVariante4.Visible = false;
                        pnlPrivateRenteProduktVariante4.Visible = false;
                        pnlRiesterProduktVariante4.Visible = false;
                        break;
                }
                // AutoScroll on the savings-phase flow panel is switched off in every branch that
                // changes the layout.
                flpAnsparphase.AutoScroll = false;
            }
            // With two variants, variants 3 to 5 are hidden in the three five-variant channels. LV
            // is untouched because it only has variants 1 and 2. Each hidden panel's height plus
            // its top margin is then taken off both flow panels that contain it, so the remaining
            // content is not followed by empty space.
            if (anzahlRenditen == 2)
            {
                pnlBasisrenteProduktVariante3.Visible = false;
                pnlBasisrenteProduktVariante4.Visible = false;
                pnlBasisrenteProduktVariante5.Visible = false;
                // A hidden panel keeps its Height, so it can still be read after Visible is set to
                // false. Example: if every variant panel were 60 high with a top margin of 3, each
                // of the three lines takes 63 off, reducing flpBasisrente by 189 in total. The
                // same amount comes off flpBasisrenteProduktvarianten below.
                flpBasisrente.Height -= pnlBasisrenteProduktVariante3.Height + pnlBasisrenteProduktVariante3.Margin.Top;
                flpBasisrente.Height -= pnlBasisrenteProduktVariante4.Height + pnlBasisrenteProduktVariante4.Margin.Top;
                flpBasisrente.Height -= pnlBasisrenteProduktVariante5.Height + pnlBasisrenteProduktVariante5.Margin.Top;
                // The inner flow panel holding the variant panels is reduced by the same amounts
                // as the outer channel panel, so both shrink together.
                flpBasisrenteProduktvarianten.Height -= pnlBasisrenteProduktVariante3.Height + pnlBasisrenteProduktVariante3.Margin.Top;
                flpBasisrenteProduktvarianten.Height -= pnlBasisrenteProduktVariante4.Height + pnlBasisrenteProduktVariante4.Margin.Top;
                flpBasisrenteProduktvarianten.Height -= pnlBasisrenteProduktVariante5.Height + pnlBasisrenteProduktVariante5.Margin.Top;
                // Same hiding and shrinking for PrivateRente, using that channel's own panels and
                // flow panels.
                pnlPrivateRenteProduktVariante3.Visible = false;
                pnlPrivateRenteProduktVariante4.Visible = false;
                pnlPrivateRenteProduktVariante5.Visible = false;
                flpPrivateRente.Height -= pnlPrivateRenteProduktVariante3.Height + pnlPrivateRenteProduktVariante3.Margin.Top;
                flpPrivateRente.Height -= pnlPrivateRenteProduktVariante4.Height + pnlPrivateRenteProduktVariante4.Margin.Top;
                flpPrivateRente.Height -= pnlPrivateRenteProduktVariante5.Height + pnlPrivateRenteProduktVariante5.Margin.Top;
                flpPrivateRenteProduktvarianten.Height -= pnlPrivateRenteProduktVariante3.Height + pnlPrivateRenteProduktVariante3.Margin.Top;
                flpPrivateRenteProduktvarianten.Height -= pnlPrivateRenteProduktVariante4.Height + pnlPrivateRenteProduktVariante4.Margin.Top;
                flpPrivateRenteProduktvarianten.Height -= pnlPrivateRenteProduktVariante5.Height + pnlPrivateRenteProduktVariante5.Margin.Top;
                // Same hiding and shrinking for Riester, again reducing both the outer and the
                // inner flow panel.
                pnlRiesterProduktVariante3.Visible = false;
                pnlRiesterProduktVariante4.Visible = false;
                pnlRiesterProduktVariante5.Visible = false;
                flpRiester.Height -= pnlRiesterProduktVariante3.Height + pnlRiesterProduktVariante3.Margin.Top;
                flpRiester.Height -= pnlRiesterProduktVariante4.Height + pnlRiesterProduktVariante4.Margin.Top;
                flpRiester.Height -= pnlRiesterProduktVariante5.Height + pnlRiesterProduktVariante5.Margin.Top;
                flpRiesterProduktvarianten.Height -= pnlRiesterProduktVariante3.Height + pnlRiesterProduktVariante3.Margin.Top;
                flpRiesterProduktvarianten.Height -= pnlRiesterProduktVariante4.Height + pnlRiesterProduktVariante4.Margin.Top;
                flpRiesterProduktvarianten.Height -= pnlRiesterProduktVariante5.Height + pnlRiesterProduktVariante5.Margin.Top;
                flpAnsparphase.AutoScroll = false;
            }
            // With three variants, only variants 4 and 5 are hidden and subtracted, so each flow
            // panel loses two panel heights plus two top margins instead of three.
            if (anzahlRenditen == 3)
            {
                pnlBasisrenteProduktVariante4.Visible = false;
                pnlBasisrenteProduktVariante5.Visible = false;
                flpBasisrente.Height -= pnlBasisrenteProduktVariante4.Height + pnlBasisrenteProduktVariante4.Margin.Top;
                flpBasisrente.Height -= pnlBasisrenteProduktVariante5.Height + pnlBasisrenteProduktVariante5.Margin.Top;
                flpBasisrenteProduktvarianten.Height -= pnlBasisrenteProduktVariante4.Height + pnlBasisrenteProduktVariante4.Margin.Top;
                flpBasisrenteProduktvarianten.Height -= pnlBasisrenteProduktVariante5.Height + pnlBasisrenteProduktVariante5.Margin.Top;
                pnlPrivateRenteProduktVariante4.Visible = false;
                pnlPrivateRenteProduktVariante5.Visible = false;
                flpPrivateRente.Height -= pnlPrivateRenteProduktVariante4.Height + pnlPrivateRenteProduktVariante4.Margin.Top;
                flpPrivateRente.Height -= pnlPrivateRenteProduktVariante5.Height + pnlPrivateRenteProduktVariante5.Margin.Top;
                flpPrivateRenteProduktvarianten.Height -= pnlPrivateRenteProduktVariante4.Height + pnlPrivateRenteProduktVariante4.Margin.Top;
                flpPrivateRenteProduktvarianten.Height -= pnlPrivateRenteProduktVariante5.Height + pnlPrivateRenteProduktVariante5.Margin.Top;
                pnlRiesterProduktVariante4.Visible = false;
                pnlRiesterProduktVariante5.Visible = false;
                flpRiester.Height -= pnlRiesterProduktVariante4.Height + pnlRiesterProduktVariante4.Margin.Top;
                flpRiester.Height -= pnlRiesterProduktVariante5.Height + pnlRiesterProduktVariante5.Margin.Top;
                flpRiesterProduktvarianten.Height -= pnlRiesterProduktVariante4.Height + pnlRiesterProduktVariante4.Margin.Top;
                flpRiesterProduktvarianten.Height -= pnlRiesterProduktVariante5.Height + pnlRiesterProduktVariante5.Margin.Top;
                flpAnsparphase.AutoScroll = false;
            }
            // With four variants, only variant 5 is hidden. Each of the six flow panels loses the
            // height and top margin of that single panel.
            if (anzahlRenditen == 4)
            {
                pnlBasisrenteProduktVariante5.Visible = false;
                flpBasisrente.Height -= pnlBasisrenteProduktVariante5.Height + pnlBasisrenteProduktVariante5.Margin.Top;
                flpBasisrenteProduktvarianten.Height -= pnlBasisrenteProduktVariante5.Height + pnlBasisrenteProduktVariante5.Margin.Top;
                pnlPrivateRenteProduktVariante5.Visible = false;
                flpPrivateRente.Height -= pnlPrivateRenteProduktVariante5.Height + pnlPrivateRenteProduktVariante5.Margin.Top;
                flpPrivateRenteProduktvarianten.Height -= pnlPrivateRenteProduktVariante5.Height + pnlPrivateRenteProduktVariante5.Margin.Top;
                pnlRiesterProduktVariante5.Visible = false;
                flpRiester.Height -= pnlRiesterProduktVariante5.Height + pnlRiesterProduktVariante5.Margin.Top;
                flpRiesterProduktvarianten.Height -= pnlRiesterProduktVariante5.Height + pnlRiesterProduktVariante5.Margin.Top;
                flpAnsparphase.AutoScroll = false;
            }

            // setRenditen runs before fillGUI, which reads through getRenditen(), so the editors
            // are filled only after the new values have been handed over. Read-only is applied
            // before filling, and it affects only the editors' ReadOnly flag, not their values.
            setRenditen(renditenWerte);
            setControlsReadOnly(this, isReadOnly);
            fillGUI();
        }

        /// <summary>
        /// Walks the control tree depth-first from the given control and sets ReadOnly on every
        /// UltraNumericEditor and UltraCurrencyEditor it finds. Any other control is descended
        /// into, but the children of a matched editor are not visited. With isReadOnly false
        /// nothing is changed at all, so editors that are already read-only stay that way.
        /// </summary>
        private void setControlsReadOnly(System.Windows.Forms.Control control, bool isReadOnly)
        {
            //does not check all controls!
            if (isReadOnly)
            {
                // Only direct children are listed here. Deeper levels are reached by the recursive
                // call in the last branch, which always passes true.
                foreach (System.Windows.Forms.Control c in control.Controls)
                {
                    // The numeric-editor test comes first, so a control that satisfies both type
                    // checks takes this branch.
                    if (c is UltraNumericEditor) ((UltraNumericEditor)c).ReadOnly = true;
                    else if (c is UltraCurrencyEditor) ((UltraCurrencyEditor)c).ReadOnly = true;
                    else setControlsReadOnly(c, true);
                }
            }
        }


        /// <summary>
        /// Copies the current values from getRenditen() into the editors, and shows or hides the
        /// channel panels and group boxes according to the application configuration. A channel
        /// that is not supported has its flow panel hidden, and its editors are not written. The
        /// configuration is queried again on every call, so a changed setting takes effect the next
        /// time this method runs.
        /// </summary>
        public override void fillGUI()
        {
            // The updating flag makes nested calls return at once. Anything that calls fillGUI
            // while the editors are being written, for example through a value-change handler,
            // finds updating true and does nothing.
            if (updating || this.DesignMode)
            {
                return;
            }
            // The flag is cleared only at the very end. If a getter or an editor throws part-way
            // through, updating stays true, and every later fillGUI call returns without filling
            // anything.
            updating = true;
            // Records whether any of the four savings-phase channels is shown. It starts false, so
            // with all four unsupported the whole savings-phase group box is hidden.
            bool group1InUse = false;
            //Basisrente
            if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().isVersorgungswegBasisrenteSupported())
            {
                // Whether the Basisrente channel is supported decides whether its editors are
                // filled or its flow panel is hidden.
                fillBasisrente();
                group1InUse = true;
            }
            else
                flpBasisrente.Visible = false;
            //PrivateRente
            if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().isVersorgungswegKlassischeRenteSupported())
            {
                // The PrivateRente panels are driven by the KlassischeRente support flag of the
                // configuration.
                fillPrivateRente();
                group1InUse = true;
            }
            else
                flpPrivateRente.Visible = false;
            //Riester
            if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().isVersorgungswegRiesterSupported() || ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowEinstellungenRiester())
            {
                // Riester is shown if either the channel is supported or the separate show-Riester
                // UI setting is on. Only when both are false is flpRiester hidden.
                fillRiester();
                group1InUse = true;
            }
            else
                flpRiester.Visible = false;
            //LV
            if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().isVersorgungswegLebensversicherungSupported())
            {
                // LV is gated by the Lebensversicherung support flag. When that flag is off,
                // flpLebensversicherung is hidden, independently of the variant panels hidden in
                // setValues.
                fillLV();
                group1InUse = true;
            }
            else
                flpLebensversicherung.Visible = false;

            // Example: with only Riester enabled, group1InUse ends true and the group stays
            // visible, with the other three flow panels hidden inside it.
            grpAnsparphase.Visible = group1InUse;

            // grp Leistungsphase
            if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowGrpLeistungsphase())
            {
                // Both payout-phase editors are taken from the pension product parameters: the
                // gross annuitisation rate and the increase value for private pensions. They are
                // filled only when the configuration shows the payout-phase group; otherwise that
                // group box is hidden and these editors keep their previous values.
                neZinssatzVerrentungsPhase.Value = getRenditen().getRentenprodukteParameter().getBruttoVerrentungsZinssatz();
                neRentenSteigerungLeistungsPhase.Value = getRenditen().getRentenprodukteParameter().getSteigerungBetrieblichePrivateRenten();
            }
            else
                grpLeistungsphase.Visible = false;

            // Cleared last, so the nested-call guard stays active for every editor write above,
            // including the two payout-phase ones.
            updating = false;
        }

        /// <summary>
        /// Fills the eight LV editors from the capital product parameters, four figures for each of
        /// the two LV variants: gross return, administration costs, acquisition costs and
        /// distribution. The lines are grouped by figure rather than by variant, but each editor
        /// still reads the getter of its own variant. All eight are written even when setValues has
        /// hidden a variant's panel, so the hidden editors still hold current values.
        /// </summary>
        private void fillLV()
        {
            neRenditeLVProduktvariante1.Value = getRenditen().getKapitalprodukteParameter().getLVProduktvariante1().getBruttorendite();
            neRenditeLVProduktvariante2.Value = getRenditen().getKapitalprodukteParameter().getLVProduktvariante2().getBruttorendite();
            neVerwaltungskostenLVProduktvariante1.Value = getRenditen().getKapitalprodukteParameter().getLVProduktvariante1().getVerwaltungskosten();
            neVerwaltungskostenLVProduktvariante2.Value = getRenditen().getKapitalprodukteParameter().getLVProduktvariante2().getVerwaltungskosten();
            neAbschlusskostenLVProduktvariante1.Value = getRenditen().getKapitalprodukteParameter().getLVProduktvariante1().getAbschlusskosten();
            neAbschlusskostenLVProduktvariante2.Value = getRenditen().getKapitalprodukteParameter().getLVProduktvariante2().getAbschlusskosten();
            neVerteilungLVProduktvariante1.Value = getRenditen().getKapitalprodukteParameter().getLVProduktvariante1().getVerteilung();
            neVerteilungLVProduktvariante2.Value = getRenditen().getKapitalprodukteParameter().getLVProduktvariante2().getVerteilung();
        }
        /// <summary>
        /// Fills twenty Riester editors, the same four figures for each of variants 1 to 5, taken
        /// from the Riester entry of the pension product parameters. All five variants are written
        /// whatever anzahlRenditen was, so hidden panels also receive values. getRenditen() is
        /// called again for each editor instead of being kept in a local variable.
        /// </summary>
        private void fillRiester()
        {
            neRenditeRiesterProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getRiester().getVariante1().getBruttorendite();
            neVerwaltungskostenRiesterProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getRiester().getVariante1().getVerwaltungskosten();
            neAbschlusskostenRiesterProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getRiester().getVariante1().getAbschlusskosten();
            neVerteilungRiesterProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getRiester().getVariante1().getVerteilung();

            // Variant 2 follows the same pattern as variant 1: gross return, administration costs,
            // acquisition costs, then distribution.
            neRenditeRiesterProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getRiester().getVariante2().getBruttorendite();
            neVerwaltungskostenRiesterProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getRiester().getVariante2().getVerwaltungskosten();
            neAbschlusskostenRiesterProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getRiester().getVariante2().getAbschlusskosten();
            neVerteilungRiesterProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getRiester().getVariante2().getVerteilung();

            // Variants 3 to 5 are written even when setValues hid their panels, so switching a
            // panel back to visible would show current data.
            neRenditeRiesterProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getRiester().getVariante3().getBruttorendite();
            neVerwaltungskostenRiesterProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getRiester().getVariante3().getVerwaltungskosten();
            neAbschlusskostenRiesterProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getRiester().getVariante3().getAbschlusskosten();
            neVerteilungRiesterProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getRiester().getVariante3().getVerteilung();

            neRenditeRiesterProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getRiester().getVariante4().getBruttorendite();
            neVerwaltungskostenRiesterProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getRiester().getVariante4().getVerwaltungskosten();
            neAbschlusskostenRiesterProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getRiester().getVariante4().getAbschlusskosten();
            neVerteilungRiesterProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getRiester().getVariante4().getVerteilung();

            neRenditeRiesterProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getRiester().getVariante5().getBruttorendite();
            neVerwaltungskostenRiesterProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getRiester().getVariante5().getVerwaltungskosten();
            neAbschlusskostenRiesterProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getRiester().getVariante5().getAbschlusskosten();
            neVerteilungRiesterProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getRiester().getVariante5().getVerteilung();
        }

        /// <summary>
        /// Fills twenty PrivateRente editors in the same layout as fillRiester, but reads from the
        /// PrivateRente entry of the pension product parameters. Each of the five variants gets
        /// gross return, administration costs, acquisition costs and distribution in that order.
        /// </summary>
        private void fillPrivateRente()
        {

            neRenditePrivateRenteProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante1().getBruttorendite();
            neVerwaltungskostenPrivateRenteProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante1().getVerwaltungskosten();
            neAbschlusskostenPrivateRenteProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante1().getAbschlusskosten();
            neVerteilungPrivateRenteProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante1().getVerteilung();

            // Each block of four writes one variant. Adding a figure means adding a line to every
            // block here and in fillRiester, and to fillLV if that channel needs it as well.
            neRenditePrivateRenteProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante2().getBruttorendite();
            neVerwaltungskostenPrivateRenteProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante2().getVerwaltungskosten();
            neAbschlusskostenPrivateRenteProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante2().getAbschlusskosten();
            neVerteilungPrivateRenteProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante2().getVerteilung();

            neRenditePrivateRenteProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante3().getBruttorendite();
            neVerwaltungskostenPrivateRenteProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante3().getVerwaltungskosten();
            neAbschlusskostenPrivateRenteProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante3().getAbschlusskosten();
            neVerteilungPrivateRenteProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante3().getVerteilung();

            neRenditePrivateRenteProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante4().getBruttorendite();
            neVerwaltungskostenPrivateRenteProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante4().getVerwaltungskosten();
            neAbschlusskostenPrivateRenteProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante4().getAbschlusskosten();
            neVerteilungPrivateRenteProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante4().getVerteilung();

            // The last block writes variant 5, the highest variant that setValues can hide or
            // keep.
            neRenditePrivateRenteProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante5().getBruttorendite();
            neVerwaltungskostenPrivateRenteProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante5().getVerwaltungskosten();
            neAbschlusskostenPrivateRenteProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante5().getAbschlusskosten();
            neVerteilungPrivateRenteProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante5().getVerteilung();
        }
    }
}
