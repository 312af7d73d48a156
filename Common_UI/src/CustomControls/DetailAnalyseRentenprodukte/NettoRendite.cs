/*
 * Shows the after-tax return of one pension product as a percentage field and as a cash-flow bar
 * chart of the accumulation (Ansparphase) and payout (Leistungsphase) phases. Three data sources
 * can be set, and fillGUI uses the first non-null one in the order Rente, Kapital, Fondswechsel.
 * Every property setter and radio-button handler ends by calling fillGUI, which rebuilds the
 * labels, the value and the chart. The monthly-or-yearly choice and the person choice (VI, PA or
 * VIPA) are shared with the nearest DetailAnalysen or DetailAnalysenFondswechel ancestor. The get
 * methods read these choices from that ancestor at the start of each fillGUI, and the set methods
 * write the user's choice back before the redraw.
 */
using System;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base.Charting.ChartUtil;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection.Interfaces;
using Steema.TeeChart;

namespace Common_UI.CustomControls.DetailAnalyseRentenprodukte
{
    public partial class NettoRendite : ApplicationImplementation.Base.UIBasisControl
    {
        /// <summary>
        /// Rente source. fillGUI checks it first, so while it is set the other two sources are
        /// ignored.
        /// </summary>
        private VersorgungswegRente mVersorgungsweg;

        /// <summary>
        /// Used by fillGUI only while mVersorgungsweg is null.
        /// </summary>
        private VersorgungswegKapital mVersorgungswegKapital;

        /// <summary>
        /// Used only while both other sources are null. Its return value and phases come from its
        /// own getters, not from getVersorgungsweg().
        /// </summary>
        private VersorgungswegFondswechsel mVersorgungswegFondswechsel;

        /// <summary>
        /// When true, yearly values are forced, the month/year panel is hidden, and both
        /// Jahreswerte sync methods return at once.
        /// </summary>
        private Boolean mOnlyJahreswerte = false;

        /// <summary>
        /// Passed to ChartFactory.createBarChartCashFlow. It is true only when "pro Monat" is
        /// checked and "pro Jahr" is not.
        /// </summary>
        private Boolean mMonatswerte = true;

        /// <summary>
        /// Prefix used in both labels. With the default texts, label1 reads "Die Rendite nach
        /// Steuer (und ggf. Sozialversicherung) zeigt, ...".
        /// </summary>
        private String mLblNettoRenditeProduktText = "Rendite nach Steuer";
        private String mLblNettoRenditeProduktText2 = " (und ggf. Sozialversicherung)";

        /// <summary>
        /// Lets the no-ancestor default in getJahreswerteSetting apply on the first call only.
        /// </summary>
        private bool mFirstStart = true;

        public NettoRendite()
        {
            InitializeComponent();
            setVisualStyle();

            // pnlMonatswerte nach hinten holen, erst wichtig bei übereinanderliegenden Elementen
            pnlMonatswerte.SendToBack();
            // Top-docked panels dock in reverse z-order. Sending pnlMonatswerte back and then
            // pnltop back leaves pnltop backmost, so pnltop docks at the very top and
            // pnlMonatswerte sits directly below it.
            pnltop.SendToBack();
        }

        /// <summary>
        /// The attribute keeps the designer from writing this value into generated code. Assigning
        /// null clears the field without a redraw, so the old display remains until the next
        /// fillGUI, which then falls through to the other sources.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibility(
            System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public VersorgungswegRente Versorgungsweg
        {
            set
            {
                mVersorgungsweg = value;
                if (value != null)
                {
                    fillGUI();
                }
            }
            get { return mVersorgungsweg; }
        }

        /// <summary>
        /// Same pattern as Versorgungsweg. A non-null value only takes effect when mVersorgungsweg
        /// is null.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibility(
            System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public VersorgungswegKapital VersorgungswegKapital
        {
            set
            {
                mVersorgungswegKapital = value;
                if (value != null)
                {
                    fillGUI();
                }
            }
            get { return mVersorgungswegKapital; }
        }

        /// <summary>
        /// Same pattern. It only takes effect when the Rente and Kapital sources are both null.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibility(
            System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public VersorgungswegFondswechsel VersorgungswegFondswechsel
        {
            set
            {
                mVersorgungswegFondswechsel = value;
                if (value != null)
                {
                    fillGUI();
                }
            }
            get { return mVersorgungswegFondswechsel; }
        }

        [System.ComponentModel.DesignerSerializationVisibility(
            System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public Boolean OnlyJahreswerte
        {
            get
            {
                return mOnlyJahreswerte;
            }
            // The field is assigned before rdbProMonat is unchecked. Unchecking can raise
            // rdbProMonat_CheckedChanged, and its setJahreswerteSetting call then returns early
            // instead of writing to the ancestor. Setting false only shows the panel again;
            // mMonatswerte stays false until getJahreswerteSetting or the user changes it.
            set
            {
                mOnlyJahreswerte = value;
                if (mOnlyJahreswerte)
                {
                    mMonatswerte = false;
                    rdbProMonat.Checked = mMonatswerte;
                }

                // Monatswerteanzeige immer nur bei mOnlyJahreswerte false anzeigen!!!
                pnlMonatswerte.Visible = !mOnlyJahreswerte;
                fillGUI();
            }
        }
        [System.ComponentModel.DesignerSerializationVisibility(
            System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public Boolean Monatswerte
        {
            get
            {
                return mMonatswerte;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibility(
            System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public String LblNettoRenditeProduktText
        {
            get
            {
                return mLblNettoRenditeProduktText;
            }
            // Both label setters redraw at once, so the new text appears without another call.
            set
            {
                mLblNettoRenditeProduktText = value;
                fillGUI();
            }
        }

        [System.ComponentModel.DesignerSerializationVisibility(
            System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public String LblNettoRenditeProduktText2
        {
            get
            {
                return mLblNettoRenditeProduktText2;
            }
            set
            {
                mLblNettoRenditeProduktText2 = value;
                fillGUI();
            }
        }

        /// <summary>
        /// Builds the display from the current source. If all three sources are null, the radio
        /// settings are still synced but labels, value and chart keep their previous contents.
        /// </summary>
        public override void fillGUI()
        {
            // In the designer no data exists, and the ancestor lookups would be meaningless.
            if (DesignMode)
            {
                return;
            }

            // All person buttons are re-enabled first because the bAV eligibility checks below may
            // disable some. Without this reset, a button disabled in an earlier run would stay
            // disabled.
            rdbGesamt.Enabled = true;
            rdbInteressent.Enabled = true;
            rdbEhepartner.Enabled = true;

            // The saved choices must be read before the checked radio buttons are evaluated below.
            // Setting Checked in these methods can raise CheckedChanged, which re-enters fillGUI
            // through the handlers.
            getVIPASetting();
            getJahreswerteSetting();

            if (mVersorgungsweg != null)
            {
                lblNettoRenditeProdukt.Text = LblNettoRenditeProduktText + " " + 
                    mVersorgungsweg.getProdukt() + " (Anspar- und Leistungsphase)";
                label1.Text = "Die " + LblNettoRenditeProduktText + LblNettoRenditeProduktText2 + 
                    " zeigt, wie sich die eingesetzten Nettobeiträge verzinsen und welche Nettorenten daraus erzielt werden.";

                // Places the percentage field 5 px right of the auto-sized label. For example,
                // Left 5 plus Width 393 puts the field at 403.
                neNettoRendite.Left = lblNettoRenditeProdukt.Left + lblNettoRenditeProdukt.Width + 5;

                IListJN<Ansparphase> ansparphase;
                IListJN<Leistungsphase> leistungsphase;

                // Only the Riester and bAV source types offer a choice between Interessent,
                // Partner and Gesamt. All other Rente types show totals.
                if (mVersorgungsweg is VersorgungsWegRiester || 
                    mVersorgungsweg is VersorgungsWegBetrieblicheAltersVorsorge ||
                    mVersorgungsweg is VersorgungsWegBAVUnterstuetzungskasse ||
                    mVersorgungsweg is VersorgungsWegBAVPensionskasse ||
                    mVersorgungsweg is VersorgungsWegBAVPensionsfonds ||
                    mVersorgungsweg is VersorgungsWegBAVDirektzusage)
                {
                    // The person panel is shown only for married customers. Unmarried customers
                    // skip the selection entirely.
                    pnlInteressentEhepartner.Visible = Kunde.isVerheiratet();
                    if (Kunde.isVerheiratet())
                    {
                        // Rentenformen auf bAV-Förderfähigkeit prüfen und ggf. nur eine Option freigeben
                        if (mVersorgungsweg is VersorgungsWegBetrieblicheAltersVorsorge || 
                            mVersorgungsweg is VersorgungsWegBAVUnterstuetzungskasse ||
                            mVersorgungsweg is VersorgungsWegBAVPensionskasse ||
                            mVersorgungsweg is VersorgungsWegBAVPensionsfonds ||
                            mVersorgungsweg is VersorgungsWegBAVDirektzusage)
                        {
                            // wenn Interessent nicht bAVFoerderfaehig, nur Ehepartner zulassen
                            if (!Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI) &&
                                Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                            {
                                // This case applies when the interested party is not bAV-eligible
                                // and the partner is. Checking the partner raises its handler,
                                // which stores PA in the ancestor before the selection below is
                                // read.
                                rdbGesamt.Enabled = false;
                                rdbInteressent.Enabled = false;
                                rdbEhepartner.Checked = true;
                            }
                            // wenn Ehepartner nicht bAVFoerderfaehig, nur Interessent zulassen
                            if (!Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                            {
                                // This block runs after the one above. If neither person is
                                // bAV-eligible, only this one applies and Interessent ends up checked.
                                rdbGesamt.Enabled = false;
                                rdbEhepartner.Enabled = false;
                                rdbInteressent.Checked = true;
                            }
                        }
                        // The person is chosen by the button checked at this point, after
                        // getVIPASetting and the eligibility overrides have run. Gesamt is used
                        // when neither Interessent nor Partner is checked.
                        if (rdbInteressent.Checked)
                        {
                            neNettoRendite.Value = mVersorgungsweg.getVersorgungsweg().getVersorgungVI().getRendite();
                            ansparphase = mVersorgungsweg.getVersorgungsweg().getVersorgungVI().getAnsparphase();
                            leistungsphase = mVersorgungsweg.getVersorgungsweg().getVersorgungVI().getLeistungsphase();
                        }
                        else if (rdbEhepartner.Checked)
                        {
                            neNettoRendite.Value = mVersorgungsweg.getVersorgungsweg().getVersorgungPA().getRendite();
                            ansparphase = mVersorgungsweg.getVersorgungsweg().getVersorgungPA().getAnsparphase();
                            leistungsphase = mVersorgungsweg.getVersorgungsweg().getVersorgungPA().getLeistungsphase();
                        }
                        else
                        {
                            neNettoRendite.Value = mVersorgungsweg.getVersorgungsweg().getVersorgungGesamt().getRendite();
                            ansparphase = mVersorgungsweg.getVersorgungsweg().getVersorgungGesamt().getAnsparphase();
                            leistungsphase = mVersorgungsweg.getVersorgungsweg().getVersorgungGesamt().getLeistungsphase();
                        }
                    }
                    else
                    {
                        neNettoRendite.Value = mVersorgungsweg.getVersorgungsweg().getVersorgungGesamt().getRendite();
                        ansparphase = mVersorgungsweg.getVersorgungsweg().getVersorgungVI().getAnsparphase();
                        leistungsphase = mVersorgungsweg.getVersorgungsweg().getVersorgungVI().getLeistungsphase();
                    }
                }
                else
                {
                    // The panel is hidden so that a person choice stays out of view when it would
                    // not affect the figures.
                    pnlInteressentEhepartner.Visible = false;
                    neNettoRendite.Value = mVersorgungsweg.getVersorgungsweg().getVersorgungGesamt().getRendite();
                    ansparphase = mVersorgungsweg.getVersorgungsweg().getVersorgungGesamt().getAnsparphase();
                    leistungsphase = mVersorgungsweg.getVersorgungsweg().getVersorgungGesamt().getLeistungsphase();
                }

                // mMonatswerte selects monthly or yearly bars. Refresh redraws the chart with the
                // new data.
                nettoRenditeChart.Chart = ChartFactory.createBarChartCashFlow(ansparphase, leistungsphase, mMonatswerte);
                nettoRenditeChart.Refresh();
            }
            else if (mVersorgungswegKapital != null)
            {
                lblNettoRenditeProdukt.Text = LblNettoRenditeProduktText + " " + 
                    mVersorgungswegKapital.getProdukt() + " (Anspar- und Leistungsphase)";
                label1.Text = "Die " + LblNettoRenditeProduktText + LblNettoRenditeProduktText2 +
                    " zeigt, wie sich die eingesetzten Nettobeiträge verzinsen und welche Nettorenten daraus erzielt werden.";

                // Same label and field positioning as in the Rente branch, but without a person
                // choice.
                neNettoRendite.Left = lblNettoRenditeProdukt.Left + lblNettoRenditeProdukt.Width + 5;

                pnlInteressentEhepartner.Visible = false;

                neNettoRendite.Value = mVersorgungswegKapital.getVersorgungsweg().getVersorgungGesamt().getRendite();
                IListJN<Ansparphase> ansparphase = mVersorgungswegKapital.getVersorgungsweg().getVersorgungGesamt().getAnsparphase();
                IListJN<Leistungsphase> leistungsphase = mVersorgungswegKapital.getVersorgungsweg().getVersorgungGesamt().getLeistungsphase();

                nettoRenditeChart.Chart = ChartFactory.createBarChartCashFlow(ansparphase, leistungsphase,
                    mMonatswerte);
                nettoRenditeChart.Refresh();
            }
            else if (mVersorgungswegFondswechsel != null)
            {
                lblNettoRenditeProdukt.Text = LblNettoRenditeProduktText + " " + 
                    mVersorgungswegFondswechsel.getProdukt() + " (Anspar- und Leistungsphase)";
                label1.Text = "Die " + LblNettoRenditeProduktText + LblNettoRenditeProduktText2 +
                    " zeigt, wie sich die eingesetzten Nettobeiträge verzinsen und welche Nettorenten daraus erzielt werden.";

                neNettoRendite.Left = lblNettoRenditeProdukt.Left + lblNettoRenditeProdukt.Width + 5;

                pnlInteressentEhepartner.Visible = false;

                // The return value and phases come from the Fondswechsel object directly, not
                // through getVersorgungsweg().
                neNettoRendite.Value = mVersorgungswegFondswechsel.getNettorendite();
                IListJN<Ansparphase> ansparphase = mVersorgungswegFondswechsel.getAnsparphaseOhneEinmalbeitrag();
                IListJN<Leistungsphase> leistungsphase = mVersorgungswegFondswechsel.getLeistungsphase();

                nettoRenditeChart.Chart = ChartFactory.createBarChartCashFlow(ansparphase, leistungsphase,
                    mMonatswerte);
                nettoRenditeChart.Refresh();
            }
        }

        /// <summary>
        /// Only "pro Monat" has a handler. Both month/year buttons share pnlMonatswerte, so
        /// clicking "pro Jahr" unchecks "pro Monat" and this handler still runs.
        /// </summary>
        private void rdbProMonat_CheckedChanged(object sender, EventArgs e)
        {
            if (DesignMode)
            {
                return;
            }
            toggleMonatsWerte();
        }

        /// <summary>
        /// The new choice is written to the ancestor before fillGUI runs. Otherwise
        /// getJahreswerteSetting inside fillGUI would read the old ShowJahreswerte and switch the
        /// radios back.
        /// </summary>
        private void toggleMonatsWerte()
        {
            if (rdbProMonat.Checked && !rdbProJahr.Checked)
            {
                mMonatswerte = true;
            }
            else
            {
                mMonatswerte = false;
            }
            setJahreswerteSetting();
            fillGUI();
        }

        /// <summary>
        /// CheckedChanged fires for both the newly checked button and the unchecked one, so one
        /// click can cause two redraws. Each redraw stores the current choice first, so that
        /// getVIPASetting does not restore the old one.
        /// </summary>
        private void rdbInteressent_CheckedChanged(object sender, EventArgs e)
        {
            setVIPASetting();
            fillGUI();
        }

        private void rdbEhepartner_CheckedChanged(object sender, EventArgs e)
        {
            setVIPASetting();
            fillGUI();
        }

        private void rdbGesamt_CheckedChanged(object sender, EventArgs e)
        {
            setVIPASetting();
            fillGUI();
        }

        /// <summary>
        /// Walks up the Parent chain and uses only the first DetailAnalysen or
        /// DetailAnalysenFondswechel it finds. Without such an ancestor, the radios and
        /// mMonatswerte are left unchanged, except on the first call.
        /// </summary>
        private void getJahreswerteSetting()
        {
            if (OnlyJahreswerte)
            {
                return;
            }

            System.Windows.Forms.Control eltern = Parent;

            while (eltern != null)
            {

                if (eltern is DetailAnalysen)
                {
                    // Setting these buttons may raise rdbProMonat_CheckedChanged, which calls
                    // toggleMonatsWerte and re-enters fillGUI.
                    rdbProMonat.Checked = !((DetailAnalysen)eltern).ShowJahreswerte;
                    rdbProJahr.Checked = ((DetailAnalysen)eltern).ShowJahreswerte;

                    // For example, ShowJahreswerte false leaves "pro Monat" checked and "pro Jahr"
                    // unchecked, so mMonatswerte becomes true.
                    if (rdbProMonat.Checked && !rdbProJahr.Checked)
                    {
                        mMonatswerte = true;
                    }
                    else
                    {
                        mMonatswerte = false;
                    }

                    break;
                }
                else if (eltern is DetailAnalysenFondswechel)
                {
                    rdbProMonat.Checked = !((DetailAnalysenFondswechel)eltern).ShowJahreswerte;
                    rdbProJahr.Checked = ((DetailAnalysenFondswechel)eltern).ShowJahreswerte;

                    if (rdbProMonat.Checked && !rdbProJahr.Checked)
                    {
                        mMonatswerte = true;
                    }
                    else
                    {
                        mMonatswerte = false;
                    }

                    break;
                }
                eltern = eltern.Parent;
            }

            // bei Eltern == null also nicht im GUI kann es nur im ersten Durchlauf der Funktion sein
            if (mFirstStart)
            {
                if (eltern == null)
                {
                    rdbProMonat.Checked = true;
                    rdbProJahr.Checked = false;

                    if (rdbProMonat.Checked && !rdbProJahr.Checked)
                    {
                        mMonatswerte = true;
                    }
                    else
                    {
                        mMonatswerte = false;
                    }
                }

                mFirstStart = false;
            }
        }

        /// <summary>
        /// Stores the inverse of mMonatswerte as ShowJahreswerte in the nearest matching ancestor.
        /// It does nothing when there is no such ancestor or when only yearly values are allowed.
        /// </summary>
        private void setJahreswerteSetting()
        {
            if (OnlyJahreswerte)
            {
                return;
            }

            System.Windows.Forms.Control eltern = Parent;

            while (eltern != null)
            {
                if (eltern is DetailAnalysen)
                {
                    ((DetailAnalysen)eltern).ShowJahreswerte = !mMonatswerte;
                    break;
                }
                else if (eltern is DetailAnalysenFondswechel)
                {
                    ((DetailAnalysenFondswechel)eltern).ShowJahreswerte = !mMonatswerte;
                    break;
                }
                eltern = eltern.Parent;
            }
        }

        /// <summary>
        /// Maps Interessent to VI and Partner to PA. Gesamt, or no checked button, maps to VIPA.
        /// </summary>
        private void setVIPASetting()
        {
            System.Windows.Forms.Control eltern = Parent;
            while (eltern != null)
            {
                if (eltern is DetailAnalysen)
                {
                    if (rdbInteressent.Checked)
                    {
                        ((DetailAnalysen)eltern).ShowVIPA = VIPA.VI;
                    }
                    else if (rdbEhepartner.Checked)
                    {
                        ((DetailAnalysen)eltern).ShowVIPA = VIPA.PA;
                    }
                    else
                    {
                        ((DetailAnalysen)eltern).ShowVIPA = VIPA.VIPA;
                    }
                    break;
                }
                else if (eltern is DetailAnalysenFondswechel)
                {
                    if (rdbInteressent.Checked)
                    {
                        ((DetailAnalysenFondswechel)eltern).ShowVIPA = VIPA.VI;
                    }
                    else if (rdbEhepartner.Checked)
                    {
                        ((DetailAnalysenFondswechel)eltern).ShowVIPA = VIPA.PA;
                    }
                    else
                    {
                        ((DetailAnalysenFondswechel)eltern).ShowVIPA = VIPA.VIPA;
                    }
                    break;
                }
                eltern = eltern.Parent;
            }
        }

        /// <summary>
        /// The inverse of setVIPASetting. Any stored value other than VI or PA checks Gesamt.
        /// Without a matching ancestor, the buttons keep their state, which is Interessent from the
        /// designer.
        /// </summary>
        private void getVIPASetting()
        {
            System.Windows.Forms.Control eltern = Parent;
            while (eltern != null)
            {
                if (eltern is DetailAnalysen)
                {
                    if (((DetailAnalysen)eltern).ShowVIPA == VIPA.VI)
                    {
                        rdbInteressent.Checked = true;
                    }
                    else if (((DetailAnalysen)eltern).ShowVIPA == VIPA.PA)
                    {
                        rdbEhepartner.Checked = true;
                    }
                    else
                    {
                        rdbGesamt.Checked = true;
                    }
                    break;
                }
                else if (eltern is DetailAnalysenFondswechel)
                {
                    if (((DetailAnalysenFondswechel)eltern).ShowVIPA == VIPA.VI)
                    {
                        rdbInteressent.Checked = true;
                    }
                    else if (((DetailAnalysenFondswechel)eltern).ShowVIPA == VIPA.PA)
                    {
                        rdbEhepartner.Checked = true;
                    }
                    else
                    {
                        rdbGesamt.Checked = true;
                    }
                    break;
                }
                eltern = eltern.Parent;
            }
        }

    }
}
