/*
 * Builds the employer calculation input as four employee groups, each an `InputBAV_BAVARGB` with a
 * representative gross salary, wrapped with its employee count and subsidy flag. The groups are
 * added in a fixed order: earnings above the pension ceiling, between the health and pension
 * ceilings, between the `Paragraph100` limit and the health ceiling, and between the midijob and
 * `Paragraph100` limits. Scalar locals are reused across groups. Employer amounts are copied from
 * the scenario only when that group's grant flag is set. Only the last group splits employer money
 * into a `Paragraph100` share, which reduces the VL amounts passed on.
 */
using System;
using System.Linq;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Adapter.ArbGR.Input;
using EvraRia.Util;
using Common_Core.Model.Adapter.BAV.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Core.UserConfig;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;

namespace Tool_Core.BAVArbG.Service.Input
{
    public class InputArbGR : IInputArbGR
    {
        private readonly Model.SzenarioDaten.BAVArbG bAVArbG;

        /// <summary>
        /// Filled once in the constructor and handed out by reference through `getInputArbGRDaten`.
        /// </summary>
        private readonly IListJN<IInputArbGRDaten> inputArbGRDaten;

        public InputArbGR( Kunde kunde, Model.SzenarioDaten.BAVArbG bAVArbG1 )
        {
            this.bAVArbG = bAVArbG1;

            // Read once here, so all four groups share the same year for their ceilings.
            DateTimeJN berechnungsDatum = AppContextProvider.getApplicationContext().getBerechnungsdatum();

            inputArbGRDaten =  new ListJN<IInputArbGRDaten>();

            

            // Verdienst ueber BBG RV

            decimal agZuschussProzent = 0m;
            decimal agZuschuss = 0m;
            decimal paragraph100AGBeitrag = 0m;
            decimal uebertragVLBeitragAGAufPG100 = 0m;
            decimal agBeitrag = 0m;
            // These two are not reset between groups. Only the last group changes them, so the
            // first three groups receive the scenario values. A group added after the fourth would
            // inherit the reduced amounts.
            decimal vlArbeitgeber = bAVArbG.getVLArbeitgeber();
            decimal vlArbeitgeberErstbezug = bAVArbG.getVLArbeitgeberErstbezug();

            // Without the grant flag, the percentage, subsidy and contribution stay 0 for this
            // group.
            if (bAVArbG.isGewaehrungZuschussVerdienstUeberBBGRV())
            {
                agZuschussProzent = bAVArbG.getAGZuschussProzent();
                agZuschuss = bAVArbG.getAGZuschuss();
                agBeitrag = bAVArbG.getAGBeitrag();
            }

            // Shared by the pension ceiling here and the health ceiling for the third group.
            KernparameterSVUtil kernparameterSVUtil = new KernparameterSVUtil(berechnungsDatum.getYear(), 
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(),
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(),
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            decimal bbgGRV = kernparameterSVUtil.getBBGGRV(kunde.getBundesland());


            // Twice the pension ceiling places this representative salary well above it. The
            // annual conversion is divided by 12, so 1200 becomes 100.
            IInputBAV inputBAVGR = new  Service.Input.BAV.InputBAV_BAVARGB(
                kunde,
                agZuschussProzent, 
                bbgGRV*2, 
                bAVArbG.getBruttoentgeltumwandlung()/12, 
                bAVArbG.getUmlageU1(), 
                bAVArbG.getUmlageU2(), 
                bAVArbG.getUmlageU3(),
                bAVArbG.getVLArbeitnehmer(),
                vlArbeitgeber, vlArbeitgeberErstbezug,
                agZuschuss, agBeitrag, paragraph100AGBeitrag,
                uebertragVLBeitragAGAufPG100,
                bAVArbG.isBeitragANAusVL(),
                bAVArbG.isBeitragAGStattVL(),
                bAVArbG.isAgFoerderungParagraph100(),
                bAVArbG.getRententyp()                  
                );

            // The count is passed as the scenario reports it, together with the same grant flag
            // that decided the amounts above.
            IInputArbGRDaten inputArbGR = new InputArbGRDaten( inputBAVGR, bAVArbG.getAnzahlMA_VerdienstUeber_BBGRV(), 
                bAVArbG.isGewaehrungZuschussVerdienstUeberBBGRV());

            inputArbGRDaten.add( inputArbGR );

            // Verdienst zwischen BBGKV und  BBGRV

            agZuschussProzent = 0m;
            // Clears the previous group's employer amounts so a group without the grant flag does
            // not inherit them.
            agZuschuss = 0m;
            paragraph100AGBeitrag = 0m;
            agBeitrag = 0m;
            
          

            if ( bAVArbG.isGewaehrungZuschussVerdienstZwischenBBGKVBBGRV() )
            {

                agZuschussProzent = bAVArbG.getAGZuschussProzent();
                agZuschuss = bAVArbG.getAGZuschuss();
                agBeitrag = bAVArbG.getAGBeitrag();
            }

            // The gross sits one below the ceiling after adding the employer VL. With a ceiling of
            // 100 and VL 5, the gross is 94, and 94 + 5 = 99.
            inputBAVGR =  new Service.Input.BAV.InputBAV_BAVARGB(
                kunde,
                agZuschussProzent, 
                bbgGRV - 1m - bAVArbG.getVLArbeitgeber(), 
                bAVArbG.getBruttoentgeltumwandlung()/12, 
                bAVArbG.getUmlageU1(), 
                bAVArbG.getUmlageU2(), 
                bAVArbG.getUmlageU3(),
                bAVArbG.getVLArbeitnehmer(),
                vlArbeitgeber, vlArbeitgeberErstbezug,
                agZuschuss, agBeitrag, paragraph100AGBeitrag,
                uebertragVLBeitragAGAufPG100,                    
                bAVArbG.isBeitragANAusVL(),
                bAVArbG.isBeitragAGStattVL(),
                bAVArbG.isAgFoerderungParagraph100(),
                bAVArbG.getRententyp() );

            inputArbGR = new InputArbGRDaten(inputBAVGR, bAVArbG.getAnzahlMA_VerdienstZwischenBBGKV_BBGRV() ,  bAVArbG.isGewaehrungZuschussVerdienstZwischenBBGKVBBGRV());

            inputArbGRDaten.add(inputArbGR);

            // Verdienst unter BBGKV / Paragraph100

            agZuschussProzent = 0m;
            agZuschuss = 0m;
            paragraph100AGBeitrag = 0m;
            agBeitrag = 0m;
            

            if (bAVArbG.isGewaehrungZuschussVerdienstZwischenParagraph100BBGKV() )
            {
                agZuschussProzent = bAVArbG.getAGZuschussProzent();
                agZuschuss = bAVArbG.getAGZuschuss();
                agBeitrag = bAVArbG.getAGBeitrag();
            }

            // Same placement as the previous group, now measured against the health-insurance
            // ceiling from the shared parameter object.
            inputBAVGR =  new Service.Input.BAV.InputBAV_BAVARGB(
                kunde,
                agZuschussProzent, 
                kernparameterSVUtil.getBBGGKV() - 1m - bAVArbG.getVLArbeitgeber() , 
                bAVArbG.getBruttoentgeltumwandlung()/12, 
                bAVArbG.getUmlageU1(), 
                bAVArbG.getUmlageU2(), 
                bAVArbG.getUmlageU3(),
                bAVArbG.getVLArbeitnehmer(),
                vlArbeitgeber,vlArbeitgeberErstbezug,
                agZuschuss, agBeitrag, paragraph100AGBeitrag,
                uebertragVLBeitragAGAufPG100,                    
                bAVArbG.isBeitragANAusVL(),
                bAVArbG.isBeitragAGStattVL(),
                bAVArbG.isAgFoerderungParagraph100(),
                bAVArbG.getRententyp() );

            inputArbGR = new InputArbGRDaten(inputBAVGR, bAVArbG.getAnzahlMA_VerdienstZwischenParagraph100_BBGKV() ,  bAVArbG.isGewaehrungZuschussVerdienstZwischenParagraph100BBGKV() );

            inputArbGRDaten.add(inputArbGR);

            // Verdienst unter Paragraph100 / Midijob

            agZuschussProzent = 0m;
            agZuschuss = 0m;
            paragraph100AGBeitrag = 0m;
            agBeitrag = 0m;


            // This group alone may move employer money into a `Paragraph100` contribution, and
            // only when the scenario enables that funding and the pension type is neither
            // `Zahlend` nor `BestehendAlsZahlend`.
            if (bAVArbG.isGewaehrungZuschussVerdienstZwischenMidijobParagraph100())
            {
                agZuschussProzent = bAVArbG.getAGZuschussProzent();
                if (bAVArbG.isAgFoerderungParagraph100() && bAVArbG.getRententyp() != Rententyp.Zahlend && bAVArbG.getRententyp() != Rententyp.BestehendAlsZahlend)
                {
                    // If contribution plus both VL amounts is below 20, there is no `Paragraph100`
                    // share; otherwise the share is that sum capped at 40. Example: contribution
                    // 30, VL 10, first-time 0 gives a sum of 40 and a share of 40.
                    if (bAVArbG.getAGBeitrag() + bAVArbG.getVLArbeitgeber() + bAVArbG.getVLArbeitgeberErstbezug() < 20.0m)
                    {
                        paragraph100AGBeitrag = 0.0m;
                    }
                    else
                    paragraph100AGBeitrag = Math.Min(bAVArbG.getAGBeitrag() + bAVArbG.getVLArbeitgeber() + bAVArbG.getVLArbeitgeberErstbezug(), 40.0m);

                    agZuschuss = bAVArbG.getAGZuschuss();
                    // The share is taken from the contribution first, and any excess reduces both
                    // VL amounts, with none going below 0. Continuing the example: contribution
                    // max(30−40, 0) = 0, excess 10, VL max(10−10, 0) = 0, first-time VL max(0−10,
                    // 0) = 0.
                    agBeitrag = Math.Max(bAVArbG.getAGBeitrag() - paragraph100AGBeitrag, 0);
                    vlArbeitgeber = Math.Max(bAVArbG.getVLArbeitgeber() - Math.Max(paragraph100AGBeitrag - bAVArbG.getAGBeitrag(), 0), 0);
                    vlArbeitgeberErstbezug = Math.Max(bAVArbG.getVLArbeitgeberErstbezug() - Math.Max(paragraph100AGBeitrag - bAVArbG.getAGBeitrag(), 0), 0);

                    // The transfer equals how far the employer VL was reduced, 10 − 0 = 10 in the
                    // example.
                    uebertragVLBeitragAGAufPG100 = bAVArbG.getVLArbeitgeber() - vlArbeitgeber;
                }
                else
                {
                    agZuschuss = bAVArbG.getAGZuschuss();
                    paragraph100AGBeitrag = 0.0m;
                    agBeitrag = bAVArbG.getAGBeitrag();
                }
            }



            // The cast throws an `InvalidCastException` when the customer's scenario is not a
            // `BAVArbGSzenario`.
            decimal bbgGRVMidijob = ((Model.SzenarioDaten.BAVArbGSzenario)kunde.getSzenario()).getSteuerBruttoGrenzeParagraph100();

            // The gross is derived from the scenario's unreduced employer VL, while the reduced VL
            // amounts are passed separately below.
            inputBAVGR =  new Service.Input.BAV.InputBAV_BAVARGB(
                kunde,
                agZuschussProzent,
                bbgGRVMidijob - 1m - bAVArbG.getVLArbeitgeber(), 
                bAVArbG.getBruttoentgeltumwandlung()/12, 
                bAVArbG.getUmlageU1(), 
                bAVArbG.getUmlageU2(), 
                bAVArbG.getUmlageU3(),
                bAVArbG.getVLArbeitnehmer(),
                vlArbeitgeber, vlArbeitgeberErstbezug,
                agZuschuss, agBeitrag, paragraph100AGBeitrag,
                uebertragVLBeitragAGAufPG100,                    
                bAVArbG.isBeitragANAusVL(),
                bAVArbG.isBeitragAGStattVL(),
                bAVArbG.isAgFoerderungParagraph100(),
                bAVArbG.getRententyp() );

            inputArbGR = new InputArbGRDaten(inputBAVGR, bAVArbG.getAnzahlMA_VerdienstZwischenMidijob_Paragraph100(), bAVArbG.isGewaehrungZuschussVerdienstZwischenMidijobParagraph100());

            inputArbGRDaten.add(inputArbGR);


        }


        /// <summary>
        /// Returns the live list, so the caller sees the four groups in the order they were added.
        /// </summary>
        public IListJN<IInputArbGRDaten> getInputArbGRDaten()
        {
            return inputArbGRDaten;
        }

        public decimal getUnternehmensSteuersatz()
        {
            return bAVArbG.getUnternehmenssteuersatz();

        }

        public decimal getMitarbeiterBeteiligung()
        {
            return bAVArbG.getGeschaetzteMitarbeiterbeteiligung();
        }

    }
}
