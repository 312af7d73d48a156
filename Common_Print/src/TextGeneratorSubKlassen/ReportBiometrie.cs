/*
 * Fills a text-generator report's placeholders with one person's BU/EU and Hibli figures and
 * embeds two cylinder charts as JPEG bytes. PrintData stores the customer in the kunde field,
 * builds biometrics output through Biometrieservice and, only when the person has a statutory
 * pension, GRV output through GRVService. It then writes each annual amount divided by 12 into
 * placeholders carrying a VIPA suffix. The two chart helpers read from that output, and
 * GetGrafikAbsicherungslueckeBU also reads the kunde field, so PrintData must set the field before
 * either helper runs.
 */
using ZaldeNor.Biometrie.Input;
using ZaldeNor.Biometrie.Output;
using ZaldeNor.GRV.Input;
using ZaldeNor.GRV.Output;
using Common_Base.Application;
using Common_Base.Charting.CylinderStackColumnChart3D;
using Common_Base.Print;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Core.Model.Adapter.Biometrie;
using Common_Core.Model.Adapter.Biometrie.Input;
using Common_Core.Model.Adapter.GRV;
using Common_Core.Model.Adapter.GRV.Input;
using Common_Core.Model.Kundendaten;
using Common_Core.Module;
using EvraRia.Util;
using Common_Print.TextGenerators;
using Common_Print.Util;
using System.Drawing.Imaging;


namespace Common_Print.TextGeneratorSubKlassen {
    #region Haupttextbausteine

    public sealed class ReportBiometrie {

        /// <summary>
        /// Customer set at the start of each PrintData call and read again by
        /// GetGrafikAbsicherungslueckeBU to look up the person.
        /// </summary>
        private Kunde kunde;
        private Kunde getKunde() { return kunde; }

        /// <summary>
        /// Every placeholder name gets the same VIPA suffix, so one template can hold a block per
        /// person. Amounts with "/12" in the name are annual values divided by 12; for example, an
        /// annual gap of 24000 prints as 2000.
        /// </summary>
        public void PrintData(TXTextGenReportBasis textGenReportBasis, Common_Base_Calc.Types.Enums.VIPA vipa) {
            kunde = textGenReportBasis.getKunde();
            // VIPA.P gives "_{PA}" and every other value gives "_{VI}", so "<varLueckeBU" becomes
            // "<varLueckeBU_{PA}/12>" for P.
            string varVIPA = "_{VI}";
            if (vipa == Common_Base_Calc.Types.Enums.VIPA.P) {
                varVIPA = "_{PA}";
            }
            IPerson iPerson = getKunde().getPerson(vipa);
            IInputBiometrie inputBiometrie = new InputBiometrie(getKunde(), vipa);
            Biometrieservice biometrieservice = new Biometrieservice(inputBiometrie);
            IOutputBiometrie iOutputBiometrie = biometrieservice.getOutputBiometrie();
            // Some placeholders come from the person's stored Biometriedaten, such as existing
            // cover and the credit amount, rather than from the computed output.
            IBiometriedaten iBiometriedaten = iPerson.getBiometriedaten();

            #region InpOutp

            byte[] grafikAbsicherungslueckeBU;
            // A default-constructed output stays in use when there is no statutory pension,
            // because GetGrafikVersorgungsluecke below still reads its Witwenrente and
            // Halbwaisenrente values.
            IOutputGRV outputGRV = new OutputGRV();
            // With a statutory pension the GRV amounts are filled from GRVService. Without one,
            // the same placeholders get zero amounts and the fixed text "Witwenrente".
            if (getKunde().getVersorgungssituation().hatGesetzlicheAltersrente(vipa)) {
                IInputGRV inputGRV = new InputGRV(getKunde(), vipa);
                outputGRV = new GRVService(inputGRV).getOutputGRV();

                textGenReportBasis.setTxCTextIfExists("<varRentenhoeheteilweiseBU" + varVIPA + "/12>", FormatJN.EUROWert(outputGRV.getRentenhoeheteilweiseBU() / 12));
                // This placeholder takes the same suffix as the neighbouring fields.
                // It uses the long euro format, unlike the neighbouring fields.
                textGenReportBasis.setTxCTextIfExists("<varRentenhoeheteilweiseBUCL" + varVIPA + "/12>", FormatJN.EUROWertLong(outputGRV.getRentenhoeheteilweiseBU() / 12));
                textGenReportBasis.setTxCTextIfExists("<varTeilweiseErwerbsminderungsrente" + varVIPA + "/12>", FormatJN.EUROWert(outputGRV.getTeilweiseErwerbsminderungsrente() / 12));
                textGenReportBasis.setTxCTextIfExists("<varVolleErwerbsminderungsrente" + varVIPA + "/12>", FormatJN.EUROWert(outputGRV.getVolleErwerbsminderungsrente() / 12));
                // ModulGRV picks the wording from the person and from whether the large
                // Witwenrente applies.
                textGenReportBasis.setTxCTextIfExists("<varTextWitwenrente" + varVIPA + ">", ModulGRV.getTextWitweWitwer(iPerson, outputGRV.isGrosseWitwenrente()));
                textGenReportBasis.setTxCTextIfExists("<varRentenhoeheWitwenrente" + varVIPA + "/12>", FormatJN.EUROWert(outputGRV.getRentenhoeheWitwenrente() / 12));
                textGenReportBasis.setTxCTextIfExists("<varRentenhoeheHalbwaisenrente" + varVIPA + "/12>", FormatJN.EUROWert(outputGRV.getRentenhoeheHalbwaisenrente() / 12));

                // Stays null unless the earnings check below passes, and is then handed to
                // setTxCGrafikIfExists as it is.
                grafikAbsicherungslueckeBU = null;
                // The monthly net wage after income tax at the application's calculation date is
                // multiplied by 12 to give an annual figure for the net earnings check.
                decimal nettoLohnNachAbzuegen = ModulEinkommen.getNettoLohnNachLohnsteuer(getKunde(), vipa, AppContextProvider.getApplicationContext().getBerechnungsdatum()) * 12;
                // The BU chart is drawn only if the gross or the net earnings for the current year
                // are positive.
                if (ModulEinkommen.getArbeitseinkommenAktuellesJahr(getKunde(), vipa, false) > 0 ||
                    ModulEinkommen.getNettoArbeitseinkommenAktuellesJahr(getKunde(), vipa, nettoLohnNachAbzuegen) > 0) {
                    grafikAbsicherungslueckeBU = GetGrafikAbsicherungslueckeBU(vipa, iOutputBiometrie, outputGRV);
                }
                textGenReportBasis.setTxCGrafikIfExists("<IMAGE_AbsicherungslueckeBU" + varVIPA + ">", grafikAbsicherungslueckeBU);
            } else {
                textGenReportBasis.setTxCTextIfExists("<varRentenhoeheteilweiseBU" + varVIPA + "/12>", FormatJN.EUROWertLong(0));
                textGenReportBasis.setTxCTextIfExists("<varTeilweiseErwerbsminderungsrente" + varVIPA + "/12>", FormatJN.EUROWert(0));
                textGenReportBasis.setTxCTextIfExists("<varVolleErwerbsminderungsrente" + varVIPA + "/12>", FormatJN.EUROWert(0));
                textGenReportBasis.setTxCTextIfExists("<varTextWitwenrente" + varVIPA + ">", "Witwenrente");
                textGenReportBasis.setTxCTextIfExists("<varRentenhoeheWitwenrente" + varVIPA + "/12>", FormatJN.EUROWert(0));
                textGenReportBasis.setTxCTextIfExists("<varRentenhoeheHalbwaisenrente" + varVIPA + "/12>", FormatJN.EUROWert(0));
                // In this branch the BU chart is always drawn, with null GRV output, so its three
                // statutory-pension series are zero.
                textGenReportBasis.setTxCGrafikIfExists("<IMAGE_AbsicherungslueckeBU" + varVIPA + ">", GetGrafikAbsicherungslueckeBU(vipa, iOutputBiometrie, null));
            }

            // Drawn in both branches, using whichever GRV output is current: real values or the
            // default instance.
            byte[] grafikVersorgungsluecke = GetGrafikVersorgungsluecke(iOutputBiometrie, outputGRV);
            textGenReportBasis.setTxCGrafikIfExists("<IMAGE_VersorgungslueckeHibli" + varVIPA + ">", grafikVersorgungsluecke);

            textGenReportBasis.setTxCTextIfExists("<varBUBedarfProzent" + varVIPA + ">", FormatJN.ProzentWert(iOutputBiometrie.getBuBedarfProzent()));
            textGenReportBasis.setTxCTextIfExists("<varBUBedarf" + varVIPA + "/12>", FormatJN.EUROWert(iOutputBiometrie.getBuBedarf() / 12));
            textGenReportBasis.setTxCTextIfExists("<varBestehendeAbsicherungBU" + varVIPA + "/12>", FormatJN.EUROWert(iBiometriedaten.getBestehendeAbsicherungBU() / 12));
            textGenReportBasis.setTxCTextIfExists("<varBestehendeAbsicherungEU" + varVIPA + "/12>", FormatJN.EUROWert(iBiometriedaten.getBestehendeAbsicherungEU() / 12));
            textGenReportBasis.setTxCTextIfExists("<varLueckeBU" + varVIPA + "/12>", FormatJN.EUROWert(iOutputBiometrie.getLueckeBU() / 12));
            textGenReportBasis.setTxCTextIfExists("<varLueckeTeilweiseEU" + varVIPA + "/12>", FormatJN.EUROWert(iOutputBiometrie.getLueckeTeilweiseEU() / 12));
            textGenReportBasis.setTxCTextIfExists("<varLueckeVolleEU" + varVIPA + "/12>", FormatJN.EUROWert(iOutputBiometrie.getLueckeVolleEU() / 12));
            textGenReportBasis.setTxCTextIfExists("<varHibliBedarfProzent" + varVIPA + ">", FormatJN.ProzentWert(iOutputBiometrie.getHibliBedarfProzent()));
            textGenReportBasis.setTxCTextIfExists("<varHibliBedarf" + varVIPA + "/12>", FormatJN.EUROWert(iOutputBiometrie.getHibliBedarf() / 12));
            textGenReportBasis.setTxCTextIfExists("<varHibliLuecke" + varVIPA + "/12>", FormatJN.EUROWert(iOutputBiometrie.getHibliLuecke() / 12));
            // This is the only value written with ToString rather than a FormatJN formatter.
            textGenReportBasis.setTxCTextIfExists("<varHibliZeitraumDeckungLuecke" + varVIPA + ">", iBiometriedaten.getHibliZeitraumDeckungLuecke().ToString());
            // The capital and sum values from here on are written without dividing by 12.
            textGenReportBasis.setTxCTextIfExists("<varHibliNoetigesKapitalLuecke" + varVIPA + ">", FormatJN.EUROWert(iOutputBiometrie.getHibliNoetigesKapitalLuecke()));
            textGenReportBasis.setTxCTextIfExists("<varHibliKredit" + varVIPA + ">", FormatJN.EUROWert(iBiometriedaten.getHibliKredit()));
            textGenReportBasis.setTxCTextIfExists("<varHibliBestehendeAbsicherung" + varVIPA + ">", FormatJN.EUROWert(iBiometriedaten.getHibliBestehendeAbsicherung()));
            textGenReportBasis.setTxCTextIfExists("<varHibliEmpfohleneVersicherungssumme" + varVIPA + ">", FormatJN.EUROWert(iOutputBiometrie.getHibliEmpfohleneVersicherungssumme()));
            #endregion
        }

        /// <summary>
        /// Returns an empty array, not null, when the Hibli need is zero or negative, so no chart
        /// is rendered in that case.
        /// </summary>
        private byte[] GetGrafikVersorgungsluecke(IOutputBiometrie bioOutput, IOutputGRV outputGRV) {
            byte[] bytes = new byte[0];
            if (bioOutput.getHibliBedarf() > 0) {
                CylinderStackColumnChart3DBUVersorgungAbsicherungsbedarf zyl = new CylinderStackColumnChart3DBUVersorgungAbsicherungsbedarf() {
                    Width = 600,
                    Height = 300
                };
                // Four monthly series: Hibli need, Witwenrente, Halbwaisenrente and the remaining
                // Hibli gap.
                zyl.setData(bioOutput.getHibliBedarf() / 12,
                            outputGRV.getRentenhoeheWitwenrente() / 12,
                            outputGRV.getRentenhoeheHalbwaisenrente() / 12,
                            bioOutput.getHibliLuecke() / 12);
                // The chart uses colour only when the print settings choose COLOR.
                zyl.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == Common_Base.Types.Chart.Enums.GraphicsColor.COLOR);
                // Only the rendered image is kept, encoded as JPEG bytes.
                bytes = ImageUtil.ImageToByteArray(zyl.Image, ImageFormat.Jpeg);
            }
            return bytes;
        }

        /// <summary>
        /// Unlike the other helper, this one always renders an image. It reads the person's
        /// Biometriedaten through the kunde field, so it only works after PrintData has set that
        /// field.
        /// </summary>
        private byte[] GetGrafikAbsicherungslueckeBU(Common_Base_Calc.Types.Enums.VIPA vipa, IOutputBiometrie bioOutput, IOutputGRV outputGRV) {
            IPerson iPerson = getKunde().getPerson(vipa);
            CylinderStackColumnChart3DBUVersorgungsbedarf zyl = new CylinderStackColumnChart3DBUVersorgungsbedarf();
            // Null GRV output swaps the three statutory-pension series for zeros. The five series
            // for existing cover and gaps are the same in both calls.
            if (outputGRV != null) {
                // Eight monthly series in order: teilweise BU pension, teilweise and volle
                // Erwerbsminderungsrente, existing BU and EU cover, then the BU, teilweise EU and
                // volle EU gaps.
                zyl.setData(outputGRV.getRentenhoeheteilweiseBU() / 12,
                            outputGRV.getTeilweiseErwerbsminderungsrente() / 12,
                            outputGRV.getVolleErwerbsminderungsrente() / 12,
                            iPerson.getBiometriedaten().getBestehendeAbsicherungBU() / 12,
                            iPerson.getBiometriedaten().getBestehendeAbsicherungEU() / 12,
                            bioOutput.getLueckeBU() / 12,
                            bioOutput.getLueckeTeilweiseEU() / 12,
                            bioOutput.getLueckeVolleEU() / 12);
            } else
                zyl.setData(0,
                            0,
                            0,
                            iPerson.getBiometriedaten().getBestehendeAbsicherungBU() / 12,
                            iPerson.getBiometriedaten().getBestehendeAbsicherungEU() / 12,
                            bioOutput.getLueckeBU() / 12,
                            bioOutput.getLueckeTeilweiseEU() / 12,
                            bioOutput.getLueckeVolleEU() / 12);
            zyl.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == Common_Base.Types.Chart.Enums.GraphicsColor.COLOR);
            // The size, 670 by 270, is set after the data and colour mode and before Image is read
            // for encoding.
            zyl.Width = 670;
            zyl.Height = 270;
            return ImageUtil.ImageToByteArray(zyl.Image, ImageFormat.Jpeg);
        }
    }

    #endregion
}
