/*
 * Fills a results panel for a salary-conversion bAV calculation. setData takes a customer and a
 * VIPA and asks the customer's BAVGRSzenario2 scenario for up to three proposal results. It hands
 * each result to its own UCErgebnis column and all of them to the UCErgebnisText summary. The
 * number of proposals follows the person's proposal count, except that the
 * ENTGELTUMWANDLUNG_SPLIT1 variant always yields three. setData then calls fillGrafik, which reads
 * the same stored scenario and VIPA to choose which of three overlapping chart containers to fill
 * and show, so setData must run before any chart is drawn.
 */
using Common_Base;
using Common_Base.Config.Entities.Interfaces;
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.BAV.Output;
using Common_Core.Model.Kundendaten;
using System;

using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Charting;
using Common_UI.Delegates;
using Tool_Core.BAVGR2.Model.SzenarioDaten;

using ChartingFactory;
using ChartingFactory.Interfaces;
using ChartingFactory.Interfaces.InputInterfaces;

namespace Tool_UI.BAVGR2.CustomControls
{
    public partial class UCEntgeldtumwandlungErgebnis : UIBasisControl
    {
        /// <summary>
        /// Set only by setData; fillGrafik reads szenario and vipa and relies on setData having
        /// stored them first.
        /// </summary>
        private VIPA vipa;
        private Kunde kunde;
        private BAVGRSzenario2 szenario;

        public UCEntgeldtumwandlungErgebnis()
        {
            InitializeComponent();
        }


     
        public void setData(Kunde kunde1, VIPA vipa1)
        {
            this.vipa = vipa1;
            this.kunde = kunde1;

            
            // A direct cast, so a scenario of any other type throws InvalidCastException here.
            this.szenario =(BAVGRSzenario2) kunde.getSzenario();
            // Proposal 1 is always computed with index 1 and no previous result; the SPLIT1
            // proposals below build on it.
            IOutputBAV outputBav_V1 = szenario.berechneBAV(kunde, vipa, 1, null, false);


            //Grafik anzeigen, wenn mindestens ein Vorschlag Bedarf deckend ist

            bool anzeigeGrafik = (outputBav_V1.getWirkungsgradBAV() > 0);
            // einzelBeitrag is true for every variant except ENTGELTUMWANDLUNG_SPLIT1; the same
            // expression is repeated inline for ucErgebnis2, ucErgebnis3 and the text control.
            bool einzelBeitrag=(szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.ENTGELTUMWANDLUNG_SPLIT1 ? false : true);
            bool nettoaufwandGrafik= szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.ENTGELTUMWANDLUNG_NETTOAUFWAND; 

            ucErgebnis1.setData(1, outputBav_V1, anzeigeGrafik, einzelBeitrag,nettoaufwandGrafik);

            // Collects results in proposal order for the text control: index 0 is proposal 1,
            // index 1 proposal 2, index 2 proposal 3. It starts with one slot and grows only as
            // proposals are added.
            IOutputBAV[] outputs_V1 = {outputBav_V1};
            // Note the swap: outputBav_V2 ends up holding proposal 3 (ucErgebnis3) and
            // outputBav_V3 proposal 2 (ucErgebnis2). Proposals that are not computed keep these
            // fresh OutputBAV objects, which are still passed to fillGrafik.
            IOutputBAV outputBav_V2 = new OutputBAV();
            IOutputBAV outputBav_V3 = new OutputBAV();

            //ANHAKEN: "3. Vorschlag anzeigen" ODER
            //immer bei bAV-Weg Split 1 (+2)
            if (szenario.getPersonBAVGR(vipa).getAnzahlVorschlaege() > 2 || szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.ENTGELTUMWANDLUNG_SPLIT1)
            {
                // Proposal 3 is computed before proposal 2 because in SPLIT1 proposal 2
                // (calcBAVWeg2) is derived from proposals 1 and 3.
                this.ucErgebnis3.Visible = true;
                if (szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.ENTGELTUMWANDLUNG_SPLIT1)
                {
                    //bAV-Weg Split (Berechnung mit ggf. geänderten Umwandlungsbeiträgen)
                    outputBav_V2 = szenario.berechneBAV(kunde, vipa, 2, outputBav_V1, false);
                    // In SPLIT1 the index-2 calculation receives proposal 1 as input, and
                    // calcBAVWeg12 merges both results into the one shown as proposal 3.
                    outputBav_V2 = szenario.calcBAVWeg12(outputBav_V1, outputBav_V2);
                } else { 
                   //bAV-Weg 1-3
                    outputBav_V2 = szenario.berechneBAV(kunde, vipa, 3, null, false);
                }
                // Growing to three leaves index 1 null until the next block fills it. That block
                // always runs when this one does, since a count above 2 is also above 1 and SPLIT1
                // satisfies both conditions.
                Array.Resize<IOutputBAV>(ref outputs_V1, 3);
                outputs_V1[2] = outputBav_V2;
                //Grafik anzeigen, wenn mindestens ein Vorschlag Bedarf deckend ist
                if (!anzeigeGrafik && outputBav_V2.getWirkungsgradBAV() > 0)
                {
                    anzeigeGrafik = true;
                }

            
                // Each column's own chart flag depends only on its own getWirkungsgradBAV() value,
                // while anzeigeGrafik turns true if any proposal's value is above 0.
                ucErgebnis3.setData(3, outputBav_V2, outputBav_V2.getWirkungsgradBAV() > 0, (szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.ENTGELTUMWANDLUNG_SPLIT1 ? false : true),false);
            }
            else
            {
                this.ucErgebnis3.Visible = false;
            }

            //ANZAHL VORSCHLÄGE
            //2. Vorschlag anzeigen
            if(szenario.getPersonBAVGR(vipa).getAnzahlVorschlaege() > 1  || szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.ENTGELTUMWANDLUNG_SPLIT1)
            {
                this.ucErgebnis2.Visible = true;
                //Variable 2. Vorschlag

                if (szenario.getPersonBAVGR(vipa).getBAVGR2Variante() != BAVGR2Variante.ENTGELTUMWANDLUNG_SPLIT1)
                {
                    //bAV-Weg 2
                    outputBav_V3 = szenario.berechneBAV(kunde, vipa, 2, null, false);
                }
                else { 
                    //bAV-Weg Split: Ergebnis 1. Vorschlag wird vom 3. Vorschlag mit Berechnung von Optimierungsmöglichkeiten abgezogen
                    outputBav_V3 = szenario.calcBAVWeg2(outputBav_V1, outputBav_V2); 
                }

                //falls kein 3. outputBav, dann lege ihn an
                if(outputs_V1.Length==1) {
                    // Reached only when proposal 3 was skipped; otherwise the array already has
                    // three slots.
                    Array.Resize<IOutputBAV>(ref outputs_V1, 2);
                }
                outputs_V1[1] = outputBav_V3;
                //Grafik anzeigen, wenn mindestens ein Vorschlag Bedarf deckend ist
                if (!anzeigeGrafik && outputBav_V3.getWirkungsgradBAV() > 0)
                {
                   anzeigeGrafik = true;
                }
              
                ucErgebnis2.setData(2, outputBav_V3, outputBav_V3.getWirkungsgradBAV() > 0, (szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.ENTGELTUMWANDLUNG_SPLIT1 ? false : true),false);
            }
            else
            {
                this.ucErgebnis2.Visible = false;
            }


            // The text control gets the combined anzeigeGrafik, true when at least one computed
            // proposal has getWirkungsgradBAV() above 0.
            this.ucErgebnisText1.setData(kunde,vipa, outputs_V1,anzeigeGrafik,(szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.ENTGELTUMWANDLUNG_SPLIT1 ? false : true),nettoaufwandGrafik);


            // The arguments are reordered so that inside fillGrafik the parameter names match
            // proposal numbers: the second argument is proposal 2 and the third is proposal 3.
            fillGrafik(outputBav_V1, outputBav_V3, outputBav_V2);
          
        }


      

        /// <summary>    
        /// Überschriften der Grafiken: Nennung der Vorschläge ("Vorschlag 1")
        /// bAV-Weg-Varianten Split und 1-3: bAV-Weg 1 (Vorschlag 1), bAV-Weg 2 (Vorschlag2), bAV-Weg 1+2 (Vorschlag 3)
        /// </summary>
        private void fillGrafik(IOutputBAV outputBav_V1, IOutputBAV outputBav_V2, IOutputBAV outputBav_V3)
        {
            bool anzeigeBarChart = false;
            bool anzeigeSinglebar = false;


        // This flag alone shows the Nettoaufwand container at the end. It tests
        // ENTGELTUMWANDLUNG_NETTO, while setData passes ENTGELTUMWANDLUNG_NETTOAUFWAND checks to
        // the result controls.
        bool isNettoaufwand= szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.ENTGELTUMWANDLUNG_NETTO;


        if (szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.ENTGELTUMWANDLUNG_NETTO)
            {  

               // This branch adds all three rows whatever the proposal count, so placeholder
               // OutputBAV objects from setData appear as proposals 2 and 3 when those were not
               // computed. Both bar flags stay false, so only this container ends up visible.
               IChartBAVNettoaufwand chart = chartingContainerBAVNettoaufwand.getChart<IChartBAVNettoaufwand>();

               System.Data.DataTable dt = new System.Data.DataTable();
               dt.Columns.Add("Bezeichnung", typeof(String));
               dt.Columns.Add("Nettoaufwand", typeof(decimal));
               dt.Columns.Add("bAV-Beitrag", typeof(decimal));
          
              
              dt.Rows.Add("Vorschlag 1", outputBav_V1.getNettoaufwand(), outputBav_V1.getProduktbeitrag() );
              dt.Rows.Add("Vorschlag 2", outputBav_V2.getNettoaufwand(), outputBav_V2.getProduktbeitrag());
              dt.Rows.Add("Vorschlag 3", outputBav_V3.getNettoaufwand(), outputBav_V3.getProduktbeitrag());
                
              chart.setData(dt);
          }       
          else if(outputBav_V1.getNettoaufwand() < 0 || outputBav_V1.getVLUmwandlungBeitragAN() < 0 || outputBav_V1.getSteuerErsparnis() < 0 || outputBav_V1.getSVErsparnis() < 0 || outputBav_V1.getOutputBAV_NachUmwandlung().getBAVBeitragAG() < 0
               || outputBav_V2.getNettoaufwand() < 0 || outputBav_V2.getVLUmwandlungBeitragAN() < 0 || outputBav_V2.getSteuerErsparnis() < 0 || outputBav_V2.getSVErsparnis() < 0 || outputBav_V2.getOutputBAV_NachUmwandlung().getBAVBeitragAG() < 0
               || outputBav_V3.getNettoaufwand() < 0 || outputBav_V3.getVLUmwandlungBeitragAN() < 0 || outputBav_V3.getSteuerErsparnis() < 0 || outputBav_V3.getSVErsparnis() < 0 || outputBav_V3.getOutputBAV_NachUmwandlung().getBAVBeitragAG() < 0)
            {
               // Any negative value in any of the three results, placeholders included, hides both
               // bar containers. The early return skips the visibility lines at the end, so the
               // Nettoaufwand container keeps whatever visibility it had before.
               chartingContainerBAV.Visible = false;
               chartingContainerBAVSingle.Visible = false;
               return;
          }
          else
            {
               // The single chart is used only for exactly one proposal outside SPLIT1; for
               // example, count 1 with SPLIT1 still takes the bar chart with three rows.
               bool anzeigeSchaubild1 = (szenario.getPersonBAVGR(vipa).getAnzahlVorschlaege() == 1 && szenario.getPersonBAVGR(vipa).getBAVGR2Variante() != BAVGR2Variante.ENTGELTUMWANDLUNG_SPLIT1);

               if (anzeigeSchaubild1)
               {
                  IChartBAVSingle chart = chartingContainerBAVSingle.getChart<IChartBAVSingle>();

                  System.Data.DataTable dt = new System.Data.DataTable();
                  dt.Columns.Add("Bezeichnung", typeof(String));
                  dt.Columns.Add("Nettoaufwand", typeof(decimal));
                  dt.Columns.Add("VL-Entgeltumwandlung", typeof(decimal));
                  dt.Columns.Add("Steuerersparnis", typeof(decimal));
                  dt.Columns.Add("Sozialabgabenersparnis", typeof(decimal));
                  dt.Columns.Add("Arbeitgeber-Zuschuss", typeof(decimal));

                  // The first row carries only the net cost, with zeros elsewhere. The second
                  // repeats the net cost beside the conversion, tax, social-security and employer
                  // values, giving two rows to compare.
                  dt.Rows.Add("Nettoaufwand", outputBav_V1.getNettoaufwand(), 0, 0, 0, 0);
                  dt.Rows.Add("bAV-Beitrag", outputBav_V1.getNettoaufwand(), outputBav_V1.getVLUmwandlungBeitragAN(), outputBav_V1.getSteuerErsparnis(), outputBav_V1.getSVErsparnis(), outputBav_V1.getOutputBAV_NachUmwandlung().getBAVBeitragAG());
                  chart.setData(dt);
               }
               else
               {
                  // Here Bezeichnung is the last column, unlike the single and Nettoaufwand tables
                  // where it comes first; each Rows.Add below passes values in this column order.
                  IChartBAV chart = chartingContainerBAV.getChart<IChartBAV>();
                  System.Data.DataTable dt = new System.Data.DataTable();
                  dt.Columns.Add("Nettoaufwand", typeof(decimal));
                  dt.Columns.Add("VL-Entgeltumwandlung", typeof(decimal));
                  dt.Columns.Add("Steuerersparnis", typeof(decimal));
                  dt.Columns.Add("Sozialabgabenersparnis", typeof(decimal));
                  dt.Columns.Add("Arbeitgeber-Zuschuss", typeof(decimal));
                  dt.Columns.Add("Bezeichnung", typeof(String));

                  String vorschlag1 = "Vorschlag 1";
                  String vorschlag2 = "Vorschlag 2";
                  String vorschlag3 = "Vorschlag 3";
                  if (szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.ENTGELTUMWANDLUNG_SPLIT1)
                  {
                     // For SPLIT1 the rows are labelled by bAV-Weg instead, with the third row
                     // being the combined result from calcBAVWeg12.
                     vorschlag1 = "bAV-Weg 1";
                     vorschlag2 = "bAV-Weg 2";
                     vorschlag3 = "bAV-Weg 1 + 2";
                  }


                  dt.Rows.Add(outputBav_V1.getNettoaufwand(), outputBav_V1.getVLUmwandlungBeitragAN(), outputBav_V1.getSteuerErsparnis(), outputBav_V1.getSVErsparnis(), outputBav_V1.getOutputBAV_NachUmwandlung().getBAVBeitragAG(), vorschlag1);

                  // Rows are added by the selected count. Split1 always shows all three
                  // columns, so it always adds all three rows.
                  if (szenario.getPersonBAVGR(vipa).getAnzahlVorschlaege() > 1 || szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.ENTGELTUMWANDLUNG_SPLIT1)
                  {
                     dt.Rows.Add(outputBav_V2.getNettoaufwand(), outputBav_V2.getVLUmwandlungBeitragAN(), outputBav_V2.getSteuerErsparnis(), outputBav_V2.getSVErsparnis(), outputBav_V2.getOutputBAV_NachUmwandlung().getBAVBeitragAG(), vorschlag2);
                  }

                  if (szenario.getPersonBAVGR(vipa).getAnzahlVorschlaege() > 2 || szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.ENTGELTUMWANDLUNG_SPLIT1)
                  {
                     dt.Rows.Add(outputBav_V3.getNettoaufwand(), outputBav_V3.getVLUmwandlungBeitragAN(), outputBav_V3.getSteuerErsparnis(), outputBav_V3.getSVErsparnis(), outputBav_V3.getOutputBAV_NachUmwandlung().getBAVBeitragAG(), vorschlag3);
                  }

                  chart.setData(dt);
               }

                // The two flags are exclusive, which matters because chartingContainerBAV and
                // chartingContainerBAVSingle sit almost on the same spot (10,237 and 11,236) in
                // the designer layout.
                anzeigeBarChart = (!anzeigeSchaubild1);
                anzeigeSinglebar = anzeigeSchaubild1;
         }
              //Grafik einblenden
            this.chartingContainerBAV.Visible = anzeigeBarChart;
            this.chartingContainerBAVSingle.Visible = anzeigeSinglebar;
            this.chartingContainerBAVNettoaufwand.Visible = isNettoaufwand;
        }
    }
}
