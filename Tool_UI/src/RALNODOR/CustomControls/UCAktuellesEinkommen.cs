    /*
     * Shows one person's current monthly work income and net salary and writes edits back to the
     * customer model. SetData picks the person through the VIPA value and fills the control. Each
     * handler changes the person's data through Kunde.getPerson(viPA) and then calls fillGUI, so
     * the display is always rebuilt from the model rather than from the controls.
     */
    using System;
    using System.Windows.Forms;
    using Common_UI.Components.Input;
    using Common_Base_Calc.Types.Enums;
    using Common_Core.Module;
    using Common_UI.ApplicationFrames;
    using Common_UI.ApplicationImplementation.Base;
    using Common_Base.Application;

    namespace Tool_UI.RALNODOR.CustomControls
    {
        public partial class UCAktuellesEinkommen : UIBasisControl
        {
            /// <summary>
            /// Setting Checked and Value inside fillGUI raises the change and validation handlers,
            /// which call fillGUI again. While this flag is set, those nested calls return at once.
            /// </summary>
            private bool updating;
            /// <summary>
            /// Set by SetData; every read and write selects the person with this value.
            /// </summary>
            private VIPA viPA;

            /// <summary>
            /// Default-Konstruktor
            /// </summary>
            public UCAktuellesEinkommen()
            {
                InitializeComponent();
                this.setVisualStyle();
            }

            public void SetData(VIPA vipa)
            {
                viPA = vipa;
                this.fillGUI();
            }

            public override void fillGUI()
            {
                if (updating)
                {
                    return;
                }
                updating = true;

                // The net-salary panel is hidden for persons whose occupational group is pension
                // income or ALG.
                if (this.Kunde.getPerson(this.viPA).getBerufsgruppe() == Berufsgruppe.mit_Renteneinkommen
                    || this.Kunde.getPerson(this.viPA).getBerufsgruppe() == Berufsgruppe.mit_ALG)
                {
                    this.pnlNettogehalt.Visible = false;
                }
                else
                {
                    this.pnlNettogehalt.Visible = true;
                }

                this.lblTextArbeitseinkommen.Text = string.Format("{0} pro Monat", ModulEinkommen.getTextArbeitseinkommen(this.Kunde.getPerson(this.viPA).getBerufsgruppe()));

                this.neArbeitseinkommen.Value = ModulEinkommen.getArbeitseinkommenAktuellesJahr(this.Kunde, this.viPA, true);

                this.rdbNettolohnBekannt.Checked = this.Kunde.getPerson(this.viPA).getEinnahmen().isVorgabeNettolohn();
                this.rdbNettolohnBerechnen.Checked = !this.Kunde.getPerson(this.viPA).getEinnahmen().isVorgabeNettolohn();

                // In "berechnen" mode the net field is read-only and skipped by Tab, and only the
                // calculate button changes it.
                this.btnCalcNettogehalt.Visible = this.rdbNettolohnBerechnen.Checked;
                this.neNettogehalt.ReadOnly = this.rdbNettolohnBerechnen.Checked;
                this.neNettogehalt.TabStop = !this.neNettogehalt.ReadOnly;

                // The monthly result is scaled to a year before the call, and the annual result is
                // divided back. Example: a monthly 2,000 goes in as 24,000, and an annual 24,000
                // returned shows as 2,000.
                Decimal nettoLohn2 = ModulEinkommen.getNettoLohnNachLohnsteuer(this.Kunde, this.viPA,
                                                                               AppContextProvider.
                                                                                   getApplicationContext().
                                                                                   getBerechnungsdatum()) * 12;
                this.neNettogehalt.Value = ModulEinkommen.getNettoArbeitseinkommenAktuellesJahr(this.Kunde, this.viPA, nettoLohn2) / 12;
                updating = false;
            }

            #region events

            private void neArbeitseinkommen_Validated(object sender, EventArgs e)
            {
                ModulEinkommen.setEinkommen(this.Kunde.getPerson(this.viPA), this.neArbeitseinkommen.Value, true);
                this.fillGUI();
            }

            private void rdbNettolohnBekannt_CheckedChanged(object sender, EventArgs e)
            {
                this.Kunde.getPerson(this.viPA).getEinnahmen().setVorgabeNettolohn(this.rdbNettolohnBekannt.Checked);

                // Switching to "berechnen" opens the tax-data dialog straight away.
                if (this.rdbNettolohnBerechnen.Checked)
                {
                    this.ShowDetailmaskeLohnsteuerangaben();
                }

                this.fillGUI();
            }

            private void neNettoeinkommenAktuellesJahr_Validated(object sender, EventArgs e)
            {
                // The field is monthly but the model stores a yearly figure, so 1,500 entered is
                // saved as 18,000.
                this.Kunde.getPerson(this.viPA).getEinnahmen().setNettolohnBekannt(this.neNettogehalt.Value * 12);
                this.fillGUI();
            }

            private void btnCalcNettogehalt_Click(object sender, EventArgs e)
            {
                this.ShowDetailmaskeLohnsteuerangaben();
            }

            private void ShowDetailmaskeLohnsteuerangaben()
            {
                ErfassungLohnsteuerdaten frm = new ErfassungLohnsteuerdaten(this.viPA);
                // The dialog is modal, so fillGUI runs only after it closes and picks up whatever
                // it changed.
                frm.ShowDialog();
                this.fillGUI();
            }

            #endregion events
        }
    }
