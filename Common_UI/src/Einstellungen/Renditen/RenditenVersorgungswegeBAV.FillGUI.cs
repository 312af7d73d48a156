/*
 * Loads return settings into a form for five product groups (BAV, PF, PK, UK and DZ), each with
 * five product variants, and writes edited gross returns back into the model. setValues is the
 * entry point. It first hides the variant panels above the requested count and shrinks the
 * surrounding flow panels. It then hands the values to setRenditen, makes the editors read-only if
 * asked, and calls fillGUI. fillGUI copies four numbers per variant from the chain behind
 * getRenditen() into the numeric editors. The Validated handlers go the other way: each stores one
 * gross return and refills the whole form, with the shared updating flag keeping these fills from
 * nesting.
 */
using System;
using System.Windows.Forms;
using Infragistics.Win.UltraWinEditors;
using Common_Base.Application;
using Common_Core.Model.Basisdaten;

namespace Common_UI.Einstellungen.Renditen
{
    public partial class RenditenVersorgungswegeBAV : ApplicationImplementation.Base.UIBasisControl
    {
        #region Public Interface

        /// <summary>
        /// Does nothing in the designer or without an application context. Otherwise it sets panel
        /// visibility from anzahlRenditen, then calls setRenditen, setControlsReadOnly and fillGUI
        /// in that order; fillGUI reads its data through getRenditen(), so the values are handed
        /// over before the fill. For example, anzahlRenditen = 3 hides variants 4 and 5 in every
        /// group and keeps variants 1 to 3. A count outside 1 to 4, such as 0 or 5, matches no
        /// branch, so every variant panel keeps whatever visibility it already had.
        /// </summary>
        public void setValues(Common_Core.Model.Basisdaten.Renditen renditenWerte, int anzahlRenditen, bool isReadOnly)
        {
            // This early return also skips setRenditen and fillGUI, so in the designer or without
            // a context no values reach the control.
            if (DesignMode || AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            // Sichtbarkeit der Produkvarianten setzen
            if(anzahlRenditen == 1)
            {
                // The one-variant case sets Visible directly on twenty panels instead of calling
                // the helper methods. So, unlike the other counts, it leaves the heights of the
                // flow panels unchanged.
                pnlBAVProduktVariante2.Visible = false;
                pnlBAVProduktVariante3.Visible = false;
                pnlBAVProduktVariante4.Visible = false;
                pnlBAVProduktVariante5.Visible = false;

                // The same hiding repeats for the PF, PK, UK and DZ groups, so all five groups
                // always show the same number of variants.
                pnlPFProduktVariante2.Visible = false;
                pnlPFProduktVariante3.Visible = false;
                pnlPFProduktVariante4.Visible = false;
                pnlPFProduktVariante5.Visible = false;

                pnlPKProduktVariante2.Visible = false;
                pnlPKProduktVariante3.Visible = false;
                pnlPKProduktVariante4.Visible = false;
                pnlPKProduktVariante5.Visible = false;

                pnlUKProduktVariante2.Visible = false;
                pnlUKProduktVariante3.Visible = false;
                pnlUKProduktVariante4.Visible = false;
                pnlUKProduktVariante5.Visible = false;

                pnlDZProduktVariante2.Visible = false;
                pnlDZProduktVariante3.Visible = false;
                pnlDZProduktVariante4.Visible = false;
                pnlDZProduktVariante5.Visible = false;
            }
            else if(anzahlRenditen == 2)
            {
                // The helpers are chained from the highest hidden variant number down to 5. Each
                // call removes one more panel height from every group's flow panels, so with a
                // count of 2 each flow panel shrinks three times.
                pnlProduktVariante3VisibleIsFalse();
                pnlProduktVariante4VisibleIsFalse();
                pnlProduktVariante5VisibleIsFalse();
            }
            else if(anzahlRenditen == 3)
            {
                // A count of 3 removes variants 4 and 5: two height reductions per flow panel.
                pnlProduktVariante4VisibleIsFalse();
                pnlProduktVariante5VisibleIsFalse();
            }
            else if(anzahlRenditen == 4)
            {
                // A count of 4 removes only variant 5: one height reduction per flow panel.
                pnlProduktVariante5VisibleIsFalse();
            }

            // setRenditen runs before the fill, because fillGUI and the Validated handlers reach
            // the model only through getRenditen().
            setRenditen(renditenWerte);
            // The recursive walk starts at the control itself, so editors nested at any depth
            // inside the panels are reached.
            setControlsReadOnly(this, isReadOnly);
            // The fill runs after read-only is set, so the editors already show their final state
            // when the values appear.
            fillGUI();
        }

        /// <summary>
        /// Walks the control tree depth-first. An UltraNumericEditor or UltraCurrencyEditor is set
        /// to ReadOnly and is not searched further; any other control is searched for children.
        /// With isReadOnly false the method does nothing at all, so editors that are already
        /// read-only keep that setting.
        /// </summary>
        private void setControlsReadOnly(Control control, bool isReadOnly)
        {
            if (isReadOnly)
            {
                foreach (Control c in control.Controls)
                {
                    // The editor types are checked before recursing, so a matching editor is not
                    // descended into. The else branch covers every other control, including panels
                    // and flow panels.
                    if (c is UltraNumericEditor)
                    {
                        ((UltraNumericEditor)c).ReadOnly = true;
                    }
                    else if (c is UltraCurrencyEditor)
                    {
                        ((UltraCurrencyEditor)c).ReadOnly = true;
                    }
                    else
                    {
                        // Passes true rather than isReadOnly, because this branch is reached only
                        // when isReadOnly is true.
                        setControlsReadOnly(c, true);
                    }
                }
            }
        }

        /// <summary>
        /// Hides variant 3 in each of the five groups. For each group it reduces both the outer
        /// group flow panel and its inner variant flow panel by a panel height plus that panel's
        /// top margin. For example, with a height of 40 and a top margin of 3, each of the two flow
        /// panels loses 43 pixels. In every group the height is read from pnlBAVProduktVariante3,
        /// while the margin comes from the group's own panel. Each call subtracts again, so the
        /// flow panel heights depend on how often these helpers have run.
        /// </summary>
        private void pnlProduktVariante3VisibleIsFalse()
        {
            pnlBAVProduktVariante3.Visible = false;
            // Setting Visible to false does not change a panel's Height, so reading Height right
            // after hiding still gives the full size that is removed.
            flpBAV.Height -= pnlBAVProduktVariante3.Height + pnlBAVProduktVariante3.Margin.Top;
            // The inner variant flow panel loses the same amount as the outer group panel, so the
            // gap between them stays the same.
            flpBAVProduktvarianten.Height -= pnlBAVProduktVariante3.Height + pnlBAVProduktVariante3.Margin.Top;

            pnlPFProduktVariante3.Visible = false;
            // The PF, PK, UK and DZ blocks repeat the same pattern for their own panels and flow
            // panels.
            flpPF.Height -= pnlBAVProduktVariante3.Height + pnlPFProduktVariante3.Margin.Top;
            flpPFProduktvarianten.Height -= pnlBAVProduktVariante3.Height + pnlPFProduktVariante3.Margin.Top;

            pnlPKProduktVariante3.Visible = false;
            flpPK.Height -= pnlBAVProduktVariante3.Height + pnlPKProduktVariante3.Margin.Top;
            flpPKProduktvarianten.Height -= pnlBAVProduktVariante3.Height + pnlPKProduktVariante3.Margin.Top;

            pnlUKProduktVariante3.Visible = false;
            flpUK.Height -= pnlBAVProduktVariante3.Height + pnlUKProduktVariante3.Margin.Top;
            flpUKProduktvarianten.Height -= pnlBAVProduktVariante3.Height + pnlUKProduktVariante3.Margin.Top;

            pnlDZProduktVariante3.Visible = false;
            flpDZ.Height -= pnlBAVProduktVariante3.Height + pnlDZProduktVariante3.Margin.Top;
            flpDZProduktvarianten.Height -= pnlBAVProduktVariante3.Height + pnlDZProduktVariante3.Margin.Top;
        }

        /// <summary>
        /// Works like the variant 3 helper, but for variant 4. It hides that panel in all five
        /// groups and takes the height of pnlBAVProduktVariante4 plus each group's own top margin
        /// off both flow panels of the group.
        /// </summary>
        private void pnlProduktVariante4VisibleIsFalse()
        {
            pnlBAVProduktVariante4.Visible = false;
            // With a count of 2, this reduction comes on top of the one already made for variant
            // 3.
            flpBAV.Height -= pnlBAVProduktVariante4.Height + pnlBAVProduktVariante4.Margin.Top;
            flpBAVProduktvarianten.Height -= pnlBAVProduktVariante4.Height + pnlBAVProduktVariante4.Margin.Top;

            pnlPFProduktVariante4.Visible = false;
            flpPF.Height -= pnlBAVProduktVariante4.Height + pnlPFProduktVariante4.Margin.Top;
            flpPFProduktvarianten.Height -= pnlBAVProduktVariante4.Height + pnlPFProduktVariante4.Margin.Top;

            pnlPKProduktVariante4.Visible = false;
            flpPK.Height -= pnlBAVProduktVariante4.Height + pnlPKProduktVariante4.Margin.Top;
            flpPKProduktvarianten.Height -= pnlBAVProduktVariante4.Height + pnlPKProduktVariante4.Margin.Top;

            pnlUKProduktVariante4.Visible = false;
            flpUK.Height -= pnlBAVProduktVariante4.Height + pnlUKProduktVariante4.Margin.Top;
            flpUKProduktvarianten.Height -= pnlBAVProduktVariante4.Height + pnlUKProduktVariante4.Margin.Top;

            pnlDZProduktVariante4.Visible = false;
            flpDZ.Height -= pnlBAVProduktVariante4.Height + pnlDZProduktVariante4.Margin.Top;
            flpDZProduktvarianten.Height -= pnlBAVProduktVariante4.Height + pnlDZProduktVariante4.Margin.Top;
        }

        /// <summary>
        /// Works like the variant 3 helper, but for variant 5. It runs for every count from 2 to 4,
        /// so it is the helper that runs most often.
        /// </summary>
        private void pnlProduktVariante5VisibleIsFalse()
        {
            pnlBAVProduktVariante5.Visible = false;
            // This subtraction always applies when the count is between 2 and 4, so the flow
            // panels' starting heights must include room for all five variants.
            flpBAV.Height -= pnlBAVProduktVariante5.Height + pnlBAVProduktVariante5.Margin.Top;
            flpBAVProduktvarianten.Height -= pnlBAVProduktVariante5.Height + pnlBAVProduktVariante5.Margin.Top;

            pnlPFProduktVariante5.Visible = false;
            flpPF.Height -= pnlBAVProduktVariante5.Height + pnlPFProduktVariante5.Margin.Top;
            flpPFProduktvarianten.Height -= pnlBAVProduktVariante5.Height + pnlPFProduktVariante5.Margin.Top;

            pnlPKProduktVariante5.Visible = false;
            flpPK.Height -= pnlBAVProduktVariante5.Height + pnlPKProduktVariante5.Margin.Top;
            flpPKProduktvarianten.Height -= pnlBAVProduktVariante5.Height + pnlPKProduktVariante5.Margin.Top;

            pnlUKProduktVariante5.Visible = false;
            flpUK.Height -= pnlBAVProduktVariante5.Height + pnlUKProduktVariante5.Margin.Top;
            flpUKProduktvarianten.Height -= pnlBAVProduktVariante5.Height + pnlUKProduktVariante5.Margin.Top;

            pnlDZProduktVariante5.Visible = false;
            flpDZ.Height -= pnlBAVProduktVariante5.Height + pnlDZProduktVariante5.Margin.Top;
            flpDZProduktvarianten.Height -= pnlBAVProduktVariante5.Height + pnlDZProduktVariante5.Margin.Top;
        }

        /// <summary>
        /// Copies the current model values into all editors. The updating flag makes a nested call
        /// return at once: setting an editor's Value can raise events, and the Validated handlers
        /// call fillGUI themselves. There is no try/finally, so if any fill method throws, updating
        /// stays true and every later fillGUI call returns without doing anything.
        /// </summary>
        public override void fillGUI()
        {
            // The flag is checked before DesignMode is. Either one on its own is enough to skip
            // the fill.
            if (updating || DesignMode)
            {
                return;
            }
            
            // The flag is set before the first editor is written. Everything done inside the five
            // fill methods counts as one pass.
            updating = true;
            
            // The groups are filled in a fixed order: BAV, PF, PK, UK, DZ. Each fill writes all
            // five variants, including variants whose panels are hidden, so hidden editors still
            // hold current model values.
            fillBAV();
            fillPF();
            fillPK();
            fillUK();
            fillDZ();

            // The flag is cleared only after all five groups are written. From then on the next
            // edit or setValues call can refill the form.
            updating = false;
        }

        /// <summary>
        /// Fills the twenty BAV editors. Each variant gets four values: Bruttorendite,
        /// Verwaltungskosten, Abschlusskosten and Verteilung. The data comes from getBAV_DV(), not
        /// from a getter named after BAV. The whole getter chain is walked again for every single
        /// assignment.
        /// </summary>
        private void fillBAV()
        {
            // Value receives whatever getBruttorendite returns, as is. Any range or format limits
            // come from the editor's own settings.
            neRenditeBAVProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante1().getBruttorendite();
            neVerwaltungskostenBAVProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante1().getVerwaltungskosten();
            neAbschlusskostenBAVProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante1().getAbschlusskosten();
            // Verteilung is read last for each variant. It is filled like the other three values,
            // but no handler here writes it back.
            neVerteilungBAVProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante1().getVerteilung();

            neRenditeBAVProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante2().getBruttorendite();
            neVerwaltungskostenBAVProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante2().getVerwaltungskosten();
            neAbschlusskostenBAVProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante2().getAbschlusskosten();
            neVerteilungBAVProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante2().getVerteilung();

            neRenditeBAVProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante3().getBruttorendite();
            neVerwaltungskostenBAVProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante3().getVerwaltungskosten();
            neAbschlusskostenBAVProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante3().getAbschlusskosten();
            neVerteilungBAVProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante3().getVerteilung();

            neRenditeBAVProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante4().getBruttorendite();
            neVerwaltungskostenBAVProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante4().getVerwaltungskosten();
            neAbschlusskostenBAVProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante4().getAbschlusskosten();
            neVerteilungBAVProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante4().getVerteilung();

            neRenditeBAVProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante5().getBruttorendite();
            neVerwaltungskostenBAVProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante5().getVerwaltungskosten();
            neAbschlusskostenBAVProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante5().getAbschlusskosten();
            neVerteilungBAVProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante5().getVerteilung();
        }

        /// <summary>
        /// Fills the PF editors from getBAV_PF(), with the same four values for each of the five
        /// variants as in fillBAV.
        /// </summary>
        private void fillPF()
        {
            neRenditePFProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante1().getBruttorendite();
            neVerwaltungskostenPFProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante1().getVerwaltungskosten();
            neAbschlusskostenPFProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante1().getAbschlusskosten();
            neVerteilungPFProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante1().getVerteilung();

            neRenditePFProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante2().getBruttorendite();
            neVerwaltungskostenPFProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante2().getVerwaltungskosten();
            neAbschlusskostenPFProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante2().getAbschlusskosten();
            neVerteilungPFProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante2().getVerteilung();

            neRenditePFProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante3().getBruttorendite();
            neVerwaltungskostenPFProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante3().getVerwaltungskosten();
            neAbschlusskostenPFProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante3().getAbschlusskosten();
            neVerteilungPFProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante3().getVerteilung();

            neRenditePFProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante4().getBruttorendite();
            neVerwaltungskostenPFProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante4().getVerwaltungskosten();
            neAbschlusskostenPFProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante4().getAbschlusskosten();
            neVerteilungPFProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante4().getVerteilung();

            neRenditePFProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante5().getBruttorendite();
            neVerwaltungskostenPFProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante5().getVerwaltungskosten();
            neAbschlusskostenPFProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante5().getAbschlusskosten();
            neVerteilungPFProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante5().getVerteilung();
        }

        /// <summary>
        /// Fills the PK editors from getBAV_PK(), using the same four values for each variant and
        /// the same layout as the other groups.
        /// </summary>
        private void fillPK()
        {
            neRenditePKProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante1().getBruttorendite();
            neVerwaltungskostenPKProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante1().getVerwaltungskosten();
            neAbschlusskostenPKProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante1().getAbschlusskosten();
            neVerteilungPKProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante1().getVerteilung();

            neRenditePKProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante2().getBruttorendite();
            neVerwaltungskostenPKProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante2().getVerwaltungskosten();
            neAbschlusskostenPKProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante2().getAbschlusskosten();
            neVerteilungPKProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante2().getVerteilung();

            neRenditePKProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante3().getBruttorendite();
            neVerwaltungskostenPKProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante3().getVerwaltungskosten();
            neAbschlusskostenPKProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante3().getAbschlusskosten();
            neVerteilungPKProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante3().getVerteilung();

            neRenditePKProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante4().getBruttorendite();
            neVerwaltungskostenPKProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante4().getVerwaltungskosten();
            neAbschlusskostenPKProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante4().getAbschlusskosten();
            neVerteilungPKProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante4().getVerteilung();

            neRenditePKProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante5().getBruttorendite();
            neVerwaltungskostenPKProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante5().getVerwaltungskosten();
            neAbschlusskostenPKProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante5().getAbschlusskosten();
            neVerteilungPKProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante5().getVerteilung();
        }

        /// <summary>
        /// Fills the UK editors from getBAV_UK(), using the same twenty assignments per group as
        /// the other fill methods.
        /// </summary>
        private void fillUK()
        {
            neRenditeUKProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante1().getBruttorendite();
            neVerwaltungskostenUKProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante1().getVerwaltungskosten();
            neAbschlusskostenUKProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante1().getAbschlusskosten();
            neVerteilungUKProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante1().getVerteilung();

            neRenditeUKProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante2().getBruttorendite();
            neVerwaltungskostenUKProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante2().getVerwaltungskosten();
            neAbschlusskostenUKProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante2().getAbschlusskosten();
            neVerteilungUKProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante2().getVerteilung();

            neRenditeUKProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante3().getBruttorendite();
            neVerwaltungskostenUKProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante3().getVerwaltungskosten();
            neAbschlusskostenUKProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante3().getAbschlusskosten();
            neVerteilungUKProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante3().getVerteilung();

            neRenditeUKProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante4().getBruttorendite();
            neVerwaltungskostenUKProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante4().getVerwaltungskosten();
            neAbschlusskostenUKProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante4().getAbschlusskosten();
            neVerteilungUKProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante4().getVerteilung();

            neRenditeUKProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante5().getBruttorendite();
            neVerwaltungskostenUKProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante5().getVerwaltungskosten();
            neAbschlusskostenUKProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante5().getAbschlusskosten();
            neVerteilungUKProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante5().getVerteilung();
        }

        /// <summary>
        /// Fills the DZ editors from getBAV_DZ(). No Validated handler here writes a DZ value back,
        /// so for DZ this is a one-way copy into the editors.
        /// </summary>
        private void fillDZ()
        {
            neRenditeDZProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante1().getBruttorendite();
            neVerwaltungskostenDZProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante1().getVerwaltungskosten();
            neAbschlusskostenDZProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante1().getAbschlusskosten();
            neVerteilungDZProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante1().getVerteilung();

            neRenditeDZProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante2().getBruttorendite();
            neVerwaltungskostenDZProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante2().getVerwaltungskosten();
            neAbschlusskostenDZProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante2().getAbschlusskosten();
            neVerteilungDZProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante2().getVerteilung();

            neRenditeDZProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante3().getBruttorendite();
            neVerwaltungskostenDZProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante3().getVerwaltungskosten();
            neAbschlusskostenDZProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante3().getAbschlusskosten();
            neVerteilungDZProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante3().getVerteilung();

            neRenditeDZProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante4().getBruttorendite();
            neVerwaltungskostenDZProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante4().getVerwaltungskosten();
            neAbschlusskostenDZProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante4().getAbschlusskosten();
            neVerteilungDZProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante4().getVerteilung();

            neRenditeDZProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante5().getBruttorendite();
            neVerwaltungskostenDZProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante5().getVerwaltungskosten();
            neAbschlusskostenDZProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante5().getAbschlusskosten();
            // The last assignment of the fill pass. After it returns, fillGUI clears updating.
            neVerteilungDZProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante5().getVerteilung();
        }

        /// <summary>
        /// Runs when the editor has lost focus and passed validation. It stores the editor's value
        /// as the variant's Bruttorendite in the getBAV_DV() chain, then refills the form. The cast
        /// unboxes Value, so it works only when Value holds a boxed decimal. A null Value or a
        /// different boxed numeric type throws inside the handler.
        /// </summary>
        private void neRenditeBAVProduktvariante1_Validated(object sender, EventArgs e)
        {
            // The model is written first, so the refill below shows the value that was just
            // stored.
            getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante1().setBruttorendite((decimal)neRenditeBAVProduktvariante1.Value);
            // Refills every group, not just the edited one, so each editor shows what the model
            // holds after setBruttorendite. If a fill is already running, the updating flag turns
            // this call into a no-op.
            fillGUI();
        }

        /// <summary>
        /// Same write-and-refill step for BAV variant 2, using the same getBAV_DV() chain.
        /// </summary>
        private void neRenditeBAVProduktvariante2_Validated(object sender, EventArgs e)
        {
            getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante2().setBruttorendite((decimal)neRenditeBAVProduktvariante2.Value);
            fillGUI();
        }

        /// <summary>
        /// Same for BAV variant 3. The handlers cover variants 1 to 3, so edits to variants 4 and 5
        /// are not written back by any handler here.
        /// </summary>
        private void neRenditeBAVProduktvariante3_Validated(object sender, EventArgs e)
        {
            getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante3().setBruttorendite((decimal)neRenditeBAVProduktvariante3.Value);
            fillGUI();
        }

        /// <summary>
        /// Stores the PK variant 1 gross return through getBAV_PK(), then refills all groups, in
        /// the same way as the BAV handlers.
        /// </summary>
        private void neRenditePKProduktvariante1_Validated(object sender, EventArgs e)
        {
            getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante1().setBruttorendite((decimal)neRenditePKProduktvariante1.Value);
            fillGUI();
        }

        /// <summary>
        /// Same for PK variant 2. The unboxing cast has the same decimal requirement as in the
        /// other handlers.
        /// </summary>
        private void neRenditePKProduktvariante2_Validated(object sender, EventArgs e)
        {
            getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante2().setBruttorendite((decimal)neRenditePKProduktvariante2.Value);
            fillGUI();
        }

        /// <summary>
        /// Same for PK variant 3, the highest PK variant with a handler here.
        /// </summary>
        private void neRenditePKProduktvariante3_Validated(object sender, EventArgs e)
        {
            getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante3().setBruttorendite((decimal)neRenditePKProduktvariante3.Value);
            fillGUI();
        }

        /// <summary>
        /// Stores the PF variant 1 gross return through getBAV_PF(), then refills the form.
        /// </summary>
        private void neRenditePFProduktvariante1_Validated(object sender, EventArgs e)
        {
            getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante1().setBruttorendite((decimal)neRenditePFProduktvariante1.Value);
            fillGUI();
        }

        /// <summary>
        /// Same for PF variant 2. Only the Bruttorendite of the variant changes; its costs and
        /// Verteilung are left as they are.
        /// </summary>
        private void neRenditePFProduktvariante2_Validated(object sender, EventArgs e)
        {
            getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante2().setBruttorendite((decimal)neRenditePFProduktvariante2.Value);
            fillGUI();
        }

        /// <summary>
        /// Same for PF variant 3. As with every handler, the refill overwrites all editors with the
        /// values from the model.
        /// </summary>
        private void neRenditePFProduktvariante3_Validated(object sender, EventArgs e)
        {
            getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante3().setBruttorendite((decimal)neRenditePFProduktvariante3.Value);
            fillGUI();
        }

        /// <summary>
        /// Stores the UK variant 1 gross return through getBAV_UK(), then refills the form.
        /// </summary>
        private void neRenditeUKProduktvariante1_Validated(object sender, EventArgs e)
        {
            getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante1().setBruttorendite((decimal)neRenditeUKProduktvariante1.Value);
            fillGUI();
        }

        /// <summary>
        /// Same for UK variant 2, with the same cast and the same refill.
        /// </summary>
        private void neRenditeUKProduktvariante2_Validated(object sender, EventArgs e)
        {
            getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante2().setBruttorendite((decimal)neRenditeUKProduktvariante2.Value);
            fillGUI();
        }

        /// <summary>
        /// Same for UK variant 3. A refill here also updates the editors of hidden variants, since
        /// each fill method writes all five variants.
        /// </summary>
        private void neRenditeUKProduktvariante3_Validated(object sender, EventArgs e)
        {
            getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante3().setBruttorendite((decimal)neRenditeUKProduktvariante3.Value);
            fillGUI();
        }

        #endregion
    }
}
