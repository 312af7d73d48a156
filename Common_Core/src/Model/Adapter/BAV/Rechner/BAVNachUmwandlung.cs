/*
 * Computes payroll figures after a pension contribution conversion. It derives the employer and
 * employee pension contributions and splits them into SV-free and tax-free parts under their
 * allowances. From those it rebuilds the SV and tax gross, runs the social insurance and wage tax
 * services, and assembles net pay, payout and total employer cost. berechneNachUmwandlung is the
 * only public entry point: it stores its input and the shared output in fields that every private
 * helper reads, and some helpers write into that shared output so later steps can read the values
 * back. The SV-free and tax-free amounts must exist before the gross values that subtract them,
 * and the SV service must exist before wage tax, which reads a private insurance figure from it.
 */
using System;
using ZaldeNor.Lohnsteuer.Input;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.BAV.Input;
using Common_Core.Model.Adapter.BAV.Output;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Core.Model.Adapter.Lohnsteuer;
using Common_Core.Model.Adapter.Sozialversicherung;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using EvraRia.Util;

namespace Common_Core.Model.Adapter.BAV.Rechner
{
		
	/// <summary>
	/// Holds no state beyond the two fields set at the start of each call, so one instance yields
	/// one result per call.
	/// </summary>
	public class BAVNachUmwandlung
	{
		
	/// <summary>
	/// Shared by all helpers instead of being passed as parameters; only valid after
	/// berechneNachUmwandlung has assigned it.
	/// </summary>
	private IInputBAV inputBAV;
	/// <summary>
	/// Shared output that helpers both read and write, for example the VL conversion amounts and
	/// the percentage subsidy in euro.
	/// </summary>
	private IOutputBAV outputBAV;
		
	/// <summary>
	/// isZusatzBerechnung leaves the gross conversion amount out of the product contribution and
	/// the employee contribution. Steps run in dependency order, and reordering them would make
	/// later helpers read unset values from outputBAV.
	/// </summary>
	public IOutputBAV_Umwandlung berechneNachUmwandlung(IInputBAV inputBAV1, bool isZusatzBerechnung, IOutputBAV outputBAV1)
	{
	    inputBAV = inputBAV1;
		outputBAV = outputBAV1;
		
		var outputBavUmwandlung = new OutputBAV_Umwandlung();
		
		// These two calls must come first, because ermittleBAVProduktBeitrag and
		// ermittleBAVBeitragSVFrei read the amounts they write into outputBAV.
		ermittleVLUmwandlungArbeitnehmerBeitrag();
		ermittleVLUmwandlungArbeitgeberBeitrag();
		
		var vlBeitragAG = ermittleVLBeitragAG();
		outputBavUmwandlung.setVLBeitragAG(vlBeitragAG);
		
		var agZuschuss = ermittleAGZuschuss();
		outputBavUmwandlung.setAGZuschuss(agZuschuss);
		
		var bavBeitragAG = ermittleBAVBeitragAG(agZuschuss);
		outputBavUmwandlung.setBAVBeitragAG(bavBeitragAG);
		
		// The product contribution is the employer part plus the employee parts, so bavBeitragAN -
		// bavBeitragAG used below is the employee share alone.
		var bavBeitragAN = ermittleBAVProduktBeitrag(bavBeitragAG, isZusatzBerechnung);
		outputBAV.setProduktbeitrag(bavBeitragAN);
		
		var agBeitragParagraph100 = inputBAV.getAGBeitragParagraph100();
		outputBAV.setProduktbeitragParagraph100(agBeitragParagraph100);
		
		var bavBeitragAN_Ohne100 = bavBeitragAN - agBeitragParagraph100;
		outputBAV.setProduktbeitragOhneParagraph100(bavBeitragAN_Ohne100);
		
		// Despite its name, this is the employer share minus the §100 amount; it is passed as the
		// employer subsidy to both allowance splits, with §100 handled separately.
		var bavBeitragAN_MinusParagraph100 =  bavBeitragAG - agBeitragParagraph100;
		var agZuschussParagraph100 = agBeitragParagraph100;
		
		// SVFrei
		var bavBeitragSVFrei = ermittleBAVBeitragSVFrei(bavBeitragAN - bavBeitragAG, bavBeitragAN_MinusParagraph100, agZuschussParagraph100, outputBavUmwandlung,
		                                                outputBAV.getAGBeitragVLUmwandlung());
		outputBavUmwandlung.setBAVBeitragSVFrei(bavBeitragSVFrei);
		// Runs after the SV-free split because the SV gross subtracts that amount, or its change
		// against the pre-conversion result when the gross is adjusted.
		var svBrutto = ermittleSVBrutto(vlBeitragAG, bavBeitragSVFrei, bavBeitragAG);

		// SteuerFrei
		var bavBeitragSteuerFrei = ermittleBAVBeitragSteuerFrei(bavBeitragAN - bavBeitragAG, bavBeitragAN_MinusParagraph100, agZuschussParagraph100, outputBavUmwandlung);
		outputBavUmwandlung.setBAVBeitragSteuerFrei(bavBeitragSteuerFrei);
		var steuerBrutto = ermittleSteuerBrutto(vlBeitragAG, bavBeitragSteuerFrei, bavBeitragAG);

		IInputSozialversicherung inputSozialversicherung = inputBAV.getInputSozialversicherung();
		// The adjusted SV gross is stored on the input before the service is built from it.
		inputSozialversicherung.setSVBrutto(svBrutto);
		
		var sozialversicherungService = new SozialversicherungService(inputSozialversicherung);
		
		var lohnsteuerGesamt = 0m;
		var kernparameterSV = KernparameterSV.getKernparameter(inputBAV1.getBerechnungsDatum().getYear());
		// Wage tax is computed only above the year's mini-job limit; at or below it, LST, KIST and
		// SOLZ stay unset and total tax stays 0.
		if (steuerBrutto > kernparameterSV.getMinijobgrenze())
		{
			ILohnsteuerInput inputLohnsteuer = inputBAV.getInputLohnsteuer();
			// Needs the SV service built above, since the private insurance amount for wage tax
			// comes from its basic tariff result.
			inputLohnsteuer.setPKPV(sozialversicherungService.getOutputBasisKV().getBasistarifMitZuschuss()); 
			inputLohnsteuer.setBruttoeinkommen(steuerBrutto);
			var lohnsteuer = new LohnsteuerService(inputLohnsteuer);
			
			outputBavUmwandlung.setLST(lohnsteuer.getOutputLohnsteuer().getLohnsteuer());
			outputBavUmwandlung.setKIST(lohnsteuer.getOutputLohnsteuer().getKirchensteuer());
			outputBavUmwandlung.setSOLZ(lohnsteuer.getOutputLohnsteuer().getSOLI());
			lohnsteuerGesamt = lohnsteuer.getOutputLohnsteuer().getLohnsteuerGesamt();
		}

		outputBavUmwandlung.setSteuerGesamt(lohnsteuerGesamt);
		outputBavUmwandlung.setSteuerBrutto(steuerBrutto);
		outputBavUmwandlung.setSVBruttoInitial(sozialversicherungService.getOutputSVAllgemein().getSVBruttoInitial());
		outputBavUmwandlung.setSVBruttoAN(sozialversicherungService.getOutputSVAllgemein().getSVBruttoAN());
		outputBavUmwandlung.setSVBruttoAG(sozialversicherungService.getOutputSVAllgemein().getSVBruttoAG());
		outputBavUmwandlung.setRVBeitragAN(sozialversicherungService.getOutputRV().getBeitragAN());
		
		// The employee pension contribution is always stored in RVBeitragAN and is also routed to
		// exactly one of the two pension-scheme fields.
		if (inputBAV1.getPflichtversorgung() == (Pflichtversorgung.VERSORGUNGSWERK))
		{
			outputBavUmwandlung.setRVBeitragVersorgungswerkAN(sozialversicherungService.getOutputRV().getBeitragAN());
		}
		else
		{
			outputBavUmwandlung.setRVBeitragGesetzlicheRenteAN(sozialversicherungService.getOutputRV().getBeitragAN());	
		}
		
		outputBavUmwandlung.setAVBeitragAN(sozialversicherungService.getOutputAV().getBeitragAN());
		outputBavUmwandlung.setKVBeitragAN(sozialversicherungService.getOutputGKV().getBeitragAN());
		outputBavUmwandlung.setPVBeitragAN(sozialversicherungService.getOutputPV().getBeitragAN());
		outputBavUmwandlung.setSatzRV_AG(sozialversicherungService.getOutputRV().getBeitragssatzAG());
		outputBavUmwandlung.setSatzAV_AG(sozialversicherungService.getOutputAV().getBeitragssatzAG());
		outputBavUmwandlung.setSatzKV_AG(sozialversicherungService.getOutputGKV().getBeitragssatzAG());
		outputBavUmwandlung.setSatzPV_AG(sozialversicherungService.getOutputPV().getBeitragssatzAG());
		outputBavUmwandlung.setRVBeitragAG(sozialversicherungService.getOutputRV().getBeitragAG());
		
		if (inputBAV1.getPflichtversorgung() == (Pflichtversorgung.VERSORGUNGSWERK))
		{
			outputBavUmwandlung.setRVBeitragVersorgungswerkAG(sozialversicherungService.getOutputRV().getBeitragAG());		
		}
		else
		{
			outputBavUmwandlung.setRVBeitragGesetzlicheRenteAG(sozialversicherungService.getOutputRV().getBeitragAG());		
		}
		
	    outputBavUmwandlung.setAVBeitragAG(sozialversicherungService.getOutputAV().getBeitragAG());
		outputBavUmwandlung.setKVBeitragAG(sozialversicherungService.getOutputGKV().getBeitragAG());
		outputBavUmwandlung.setPVBeitragAG(sozialversicherungService.getOutputPV().getBeitragAG());
		outputBavUmwandlung.setUmlage1(sozialversicherungService.getOutputUmlage().getUmlage_U1());
		outputBavUmwandlung.setUmlage2(sozialversicherungService.getOutputUmlage().getUmlage_U2());
		outputBavUmwandlung.setUmlage3(sozialversicherungService.getOutputUmlage().getUmlage_U3());
		outputBavUmwandlung.setSVGesamtAG(sozialversicherungService.getSVGesamtAG());
		outputBavUmwandlung.setSVGesamtAN(sozialversicherungService.getSVGesamtANOhnePKV());
		outputBavUmwandlung.setAGZuschussPKVPPV(sozialversicherungService.getZuschussPrivateKrankenPflegeArbeitgeber());
		outputBavUmwandlung.setAGZuschussPKV(sozialversicherungService.getOutputPKV().getZuschussKV());
		outputBavUmwandlung.setAGZuschussPPV(sozialversicherungService.getOutputPKV().getZuschussPV());
		outputBavUmwandlung.setRVBruttoAN(sozialversicherungService.getOutputRV().getBruttoAN());
		outputBavUmwandlung.setAVBruttoAN(sozialversicherungService.getOutputAV().getBruttoAN());
		outputBavUmwandlung.setKVBruttoAN(sozialversicherungService.getOutputGKV().getBruttoAN());
		outputBavUmwandlung.setPVBruttoAN(sozialversicherungService.getOutputPV().getBruttoAN());
		outputBavUmwandlung.setRVBruttoAG(sozialversicherungService.getOutputRV().getBruttoAG());
		outputBavUmwandlung.setAVBruttoAG(sozialversicherungService.getOutputAV().getBruttoAG());
		outputBavUmwandlung.setKVBruttoAG(sozialversicherungService.getOutputGKV().getBruttoAG());
		outputBavUmwandlung.setPVBruttoAG(sozialversicherungService.getOutputPV().getBruttoAG());
		
		// Adds the existing contracts to the new product contribution; these same existing amounts
		// are subtracted again at the end of the method.
		var bavBeitragMitBestand = bavBeitragAN + 
			inputBAV.getBAVGesamtbeitrag363Bestand() + inputBAV.getBAVBeitragAG100Bestand() + inputBAV.getBAVGesamtbeitragUKDZBestand();
		outputBavUmwandlung.setBAVBeitragMitBestand(bavBeitragMitBestand);
		
		var bruttoverdienst = ermittleBruttoverdienst(vlBeitragAG);
		outputBavUmwandlung.setGesamtBrutto(bruttoverdienst);
		
		// General case: rounded gross minus all employee SV contributions without private
		// insurance, minus total tax.
		var nettoverdienst = MathUtilsJN.roundDefault(bruttoverdienst - sozialversicherungService.getSVGesamtANOhnePKV() - lohnsteuerGesamt);
		if (inputBAV1.getBerufsgruppe() == Berufsgruppe.BEAMTER
			|| inputBAV1.getBerufsgruppe() == Berufsgruppe.GESCHFT_FHRER_VORSTAND_MIT_BEITRAG)
		{
			// For these groups with a Versorgungswerk, only unemployment, health and care
			// contributions are deducted, so the pension contribution is left out; this branch
			// does not round.
			if (inputBAV1.getPflichtversorgung() == (Pflichtversorgung.VERSORGUNGSWERK))
			{
				nettoverdienst = bruttoverdienst - sozialversicherungService.getOutputAV().getBeitragAN() - sozialversicherungService.getOutputGKV().getBeitragAN() - sozialversicherungService.getOutputPV().getBeitragAN() - lohnsteuerGesamt;
			}			
		}
		outputBavUmwandlung.setNettoverdienst(nettoverdienst);
		
		var vlGesamtBeitrag = ermittleVlGesamtBeitrag();
		outputBavUmwandlung.setVlGesamtBeitrag(vlGesamtBeitrag);
		
		// Stored as BAVBeitragAN here for the with-existing sum on the next line, then overwritten
		// at the end of the method.
		var bavBeitragAN_ohneBestand = ermittleBAVANBeitragOhneBestand(isZusatzBerechnung);
		outputBavUmwandlung.setBAVBeitragAN(bavBeitragAN_ohneBestand);
		
		outputBavUmwandlung.setBAVBeitragANMitBestand(bavBeitragAN_ohneBestand + inputBAV.getBAVBeitragAN363Bestand() + inputBAV.getBAVBeitragANUKDZBestand());
		outputBavUmwandlung.setBAVBeitragAGMitBestand(bavBeitragAG
		                                              + inputBAV.getBAVBeitragAG363Bestand() + inputBAV.getBAVBeitragAG100Bestand() + inputBAV.getBAVBeitragAGUKDZBestand());

		// Reads BAVBeitragANMitBestand and AGZuschussPKVPPV back from the result, so both must be
		// set above this line.
		var nettoauszahlung =   outputBavUmwandlung.getNettoverdienst() 
			- vlGesamtBeitrag
			- inputBAV.getSonstigeNettoAbzuege() + inputBAV.getSonstigeNettoBezuege() 
			+ outputBavUmwandlung.getAGZuschussPKVPPV() - outputBavUmwandlung.getBAVBeitragANMitBestand();
		if ((inputBAV1.getBerufsgruppe() == Berufsgruppe.BEAMTER
			|| inputBAV1.getBerufsgruppe() == Berufsgruppe.GESCHFT_FHRER_VORSTAND_MIT_BEITRAG)
			&& inputBAV1.getPflichtversorgung() == (Pflichtversorgung.VERSORGUNGSWERK))
		{
		    // Adds the employer pension contribution and subtracts the total pension contribution
		    // for these groups.
		    nettoauszahlung += sozialversicherungService.getOutputRV().getBeitragAG() - sozialversicherungService.getOutputRV().getBeitragGesamt();
		}
		outputBavUmwandlung.setNettoauszahlung(nettoauszahlung);
		
		// Uses the SV gross, not the tax gross, to test the mini-job limit.
		var pauschalsteuer = getPauschalsteuer(svBrutto);
		outputBavUmwandlung.setPauschalsteuer(pauschalsteuer);
		outputBavUmwandlung.setGesamtAG(
			inputBAV.getBruttogehalt() + vlBeitragAG + pauschalsteuer + sozialversicherungService.getSVGesamtAG()
			+ inputBAV.getSonstigeBruttoBezuege() + inputBAV.getSonstigeNettoBezuege() 
			+ outputBavUmwandlung.getAGZuschussPKVPPV() + outputBavUmwandlung.getBAVBeitragAGMitBestand());
		
		// The tax-free and SV-free 363 values were written by the two allowance helpers, so this
		// must follow both calls.
		outputBavUmwandlung.setBAVBeitrag363AGNurSteuerFrei(outputBavUmwandlung.getBAVBeitrag363AGSteuerFrei() - outputBavUmwandlung.getBAVBeitrag363AGSVFrei());
		
		// Distributes new contributions by plan type: the first group counts them toward the 363
		// buckets, and the second group counts them toward the UKDZ buckets. Any other type sets
		// none of these fields.
		switch (inputBAV.getRententyp())
		{
		case Rententyp.PENSIONSFONDS_NACH_72 : case Rententyp.PENSIONSKASSE_NACH_72 : case Rententyp.DIREKTVERSICHERUNG_NACH_72 : case Rententyp.CL_NO_GTD_RP_ANNUAL : case Rententyp.CL_NO_GTD_RP_MONTHLY : case Rententyp.CL_CAPITAL :
			// Taxable 363 employer part is the existing plus new employer share, net of §100,
			// minus what the allowance made tax-free.
			outputBavUmwandlung.setBAVBeitrag363AGSteuerPflicht(inputBAV.getBAVBeitragAG363Bestand() + bavBeitragAN_MinusParagraph100 - outputBavUmwandlung.getBAVBeitrag363AGSteuerFrei());
			outputBavUmwandlung.setBAVBeitrag363ANNurSteuerFrei(outputBavUmwandlung.getBAVBeitrag363ANSteuerFrei() - outputBavUmwandlung.getBAVBeitrag363ANSVFrei());
			outputBavUmwandlung.setBAVBeitrag363ANSteuerPflicht(inputBAV.getBAVBeitragAN363Bestand() + (bavBeitragAN - bavBeitragAG) - outputBavUmwandlung.getBAVBeitrag363ANSteuerFrei());
			outputBavUmwandlung.setBAVBeitragUKDZANNurSteuerFrei(inputBAV.getBAVBeitragANUKDZBestand() - outputBavUmwandlung.getBeitragBAVUKDZANSVFrei());
			outputBavUmwandlung.setBAVBeitragUKDZAGSVFrei(inputBAV.getBAVBeitragAGUKDZBestand());
			outputBavUmwandlung.setBAVBeitragUKDZAGSVFreiOhneVL(inputBAV.getBAVBeitragAGUKDZBestand());
			break;
			
		case Rententyp.UNTERSTUETZUNGSKASSE : case Rententyp.DIREKTZUSAGE :
			outputBavUmwandlung.setBAVBeitrag363AGSteuerPflicht(inputBAV.getBAVBeitragAG363Bestand() - outputBavUmwandlung.getBAVBeitrag363AGSteuerFrei());
			outputBavUmwandlung.setBAVBeitrag363ANNurSteuerFrei(outputBavUmwandlung.getBAVBeitrag363ANSteuerFrei() - outputBavUmwandlung.getBAVBeitrag363ANSVFrei());
			outputBavUmwandlung.setBAVBeitrag363ANSteuerPflicht(inputBAV.getBAVBeitragAN363Bestand() - outputBavUmwandlung.getBAVBeitrag363ANSteuerFrei());
			outputBavUmwandlung.setBAVBeitragUKDZANNurSteuerFrei(inputBAV.getBAVBeitragANUKDZBestand() + (bavBeitragAN - bavBeitragAG) - outputBavUmwandlung.getBeitragBAVUKDZANSVFrei());
			outputBavUmwandlung.setBAVBeitragUKDZAGSVFrei(inputBAV.getBAVBeitragAGUKDZBestand() + bavBeitragAG);
			// Same as the SV-free value minus the employer VL conversion amount written by
			// ermittleVLUmwandlungArbeitgeberBeitrag.
			outputBavUmwandlung.setBAVBeitragUKDZAGSVFreiOhneVL(inputBAV.getBAVBeitragAGUKDZBestand() + bavBeitragAG - outputBAV.getAGBeitragVLUmwandlung());
			break;	
		}

		var outputBavUmwandlung_bavBeitragAN = bavBeitragMitBestand - bavBeitragAG - inputBAV.getBAVGesamtbeitrag363Bestand() - inputBAV.getBAVBeitragAG100Bestand() - inputBAV.getBAVGesamtbeitragUKDZBestand();
		outputBavUmwandlung.setBAVBeitragAN(outputBavUmwandlung_bavBeitragAN);
		
	    return outputBavUmwandlung;
	}

	/**
	* VLUmwandlung wird nur durchgeführt wenn
	* das Flag vom Input gesetzt wurde
	*/
	private void ermittleVLUmwandlungArbeitnehmerBeitrag()
	{
		// If the flag is off, VLUmwandlungBeitragAN in outputBAV keeps whatever value it already
		// held, and ermittleBAVProduktBeitrag adds that value.
		if (inputBAV.isVLUmwandlung())
		{
			outputBAV.setVLUmwandlungBeitragAN(inputBAV.getVLBeitragANVorgabeNachUmwandlung());
		}
	}

	/**
 	* VLUmwandlung wird nur durchgeführt wenn
 	* das Flag vom Input gesetzt wurde
 	* und es nicht um den Umwidmungsbetrag geht
 	*/
	private void ermittleVLUmwandlungArbeitgeberBeitrag()
	{
		if (inputBAV.isVLUmwandlung() && inputBAV.getVLUmwidmung() == VLUmwidmung.NORMAL)
		{
			// The employer VL and first-time VL amounts, less what was transferred to §100; later
			// read as the SV-free VL deduction and for the UKDZ amount without VL.
			outputBAV.setAGBeitragVLUmwandlung(inputBAV.getVLBeitragAGVorgabe()
				+ inputBAV.getVLBeitragAGVorgabeErstbezug()
				- inputBAV.getUebertragVLBeitragAGAufPG100()
				- inputBAV.getUebertragVLBeitragAGErstbezugAufPG100());
		}
	}

	/// <summary>
	/// Adjust mode starts from a given tax gross and corrects it only by changes against the
	/// pre-conversion result. Otherwise the tax gross is built from scratch. Both modes floor at 0.
	/// </summary>
	private decimal ermittleSteuerBrutto(decimal vlBeitragAG, decimal beitragBAVSteuerFrei, decimal bavBeitragAG)
	{
		if (inputBAV.isSteuerBruttoAnpassen())
		{
			// Change in tax-free amount against the pre-conversion result, so an unchanged
			// tax-free amount leaves the given gross alone.
			var differenz = beitragBAVSteuerFrei - outputBAV.getOutputBAV_VorUmwandlung().getBAVBeitragSteuerFrei();
			decimal steuerbrutto;
			if (inputBAV.getVLUmwidmung() == VLUmwidmung.NORMAL)
			{
			    // Swaps the old employer VL setup for the new one. Example: given 3000, employer
			    // VL 40, no replacements or transfers, vlBeitragAG 0, bavBeitragAG 140, differenz
			    // 140 gives 3000 - 40 + 140 - 140 = 2960.
			    steuerbrutto = Math.Max(inputBAV.getSteuerBruttoVorgabe()
					- inputBAV.getVLBeitragAGVorgabe() - inputBAV.getVLBeitragAGVorgabeErstbezug()
					+ inputBAV.getArbeitgeberBeitragStattVL() + inputBAV.getArbeitgeberBeitragStattVLErstbezug() 
					+ inputBAV.getUebertragVLBeitragAGAufPG100() + inputBAV.getUebertragVLBeitragAGErstbezugAufPG100()
					+ vlBeitragAG + bavBeitragAG - differenz, 0);
			}
			else
			{
				steuerbrutto = Math.Max(inputBAV.getSteuerBruttoVorgabe() + bavBeitragAG - differenz, 0);
			}
			return steuerbrutto;
		}
		// Example: salary 3000, no other bonuses, existing or VL amounts, employer BAV 100 of
		// which 100 is tax-free gives 3000.
		return Math.Max(inputBAV.getBruttogehalt() + inputBAV.getSonstigeBruttoBezuegeSteuer()
			+ vlBeitragAG
			+ inputBAV.getBAVBeitragAG363Bestand() + inputBAV.getBAVBeitragAG100Bestand() + inputBAV.getBAVBeitragAGUKDZBestand()
			+ bavBeitragAG - beitragBAVSteuerFrei, 0);
	}
		
	/// <summary>
	/// bavBeitragAN here is only the employee share and agZuschuss the employer share without §100.
	/// A plan type in neither group leaves both new amounts at 0.
	/// </summary>
	private decimal ermittleBAVBeitragSteuerFrei(decimal bavBeitragAN, decimal agZuschuss, decimal agZuschussParagraph100, 
	                                             IOutputBAV_Umwandlung outputBavUmwandlung)
	{
		decimal beitragBAVANSteuerFrei = 0; 
		decimal beitragBAVANSteuerFreiUKDZ = 0;
		decimal beitragBAVAGSteuerFrei1 = 0;
		decimal beitragBAVAGSteuerFrei2 = 0;
		decimal agZuschussSteuerFreiUKDZ = 0;
		switch(inputBAV.getRententyp())
		{
		case Rententyp.PENSIONSFONDS_NACH_72 : case Rententyp.PENSIONSKASSE_NACH_72 : case Rententyp.DIREKTVERSICHERUNG_NACH_72 : case Rententyp.CL_NO_GTD_RP_ANNUAL : case Rententyp.CL_NO_GTD_RP_MONTHLY : case Rententyp.CL_CAPITAL :
			beitragBAVANSteuerFrei = bavBeitragAN;
			beitragBAVAGSteuerFrei2 = agZuschuss;
			break;
			
		case Rententyp.UNTERSTUETZUNGSKASSE : case Rententyp.DIREKTZUSAGE :
			beitragBAVANSteuerFreiUKDZ = bavBeitragAN;
			agZuschussSteuerFreiUKDZ = agZuschuss;
			break;
		}
		
		var maxFreibetrag = inputBAV.getFreibetragSteuer();
		
		var agZuschussSteuerFrei = inputBAV.getBAVBeitragAG100Bestand() + agZuschussParagraph100;
		// At most 40 of the existing plus new §100 amount counts as §100 tax-free; any excess is
		// moved into the 363 employer bucket below.
		var beitragBAVAGSteuerFrei1Vorgabe = Math.Min(agZuschussSteuerFrei, 40);
		var beitragBAVAGSteuerFrei2Vorgabe = agZuschussSteuerFrei - beitragBAVAGSteuerFrei1Vorgabe;
		
	    // The employer 363 amount fills the allowance first, capped at the full allowance and not
	    // reduced by the §100 part.
	    beitragBAVAGSteuerFrei1 = Math.Min(inputBAV.getBAVBeitragAG363Bestand() + beitragBAVAGSteuerFrei2 + beitragBAVAGSteuerFrei2Vorgabe, maxFreibetrag);
		// The employee gets only what the employer left of the allowance. Example: allowance 300,
		// employer 100 plus §100 excess 10 gives 110, so employee 250 is capped to 190.
		var beitragBAVANSteuerFreiVorgabe = Math.Min(inputBAV.getBAVBeitragAN363Bestand() + beitragBAVANSteuerFrei, maxFreibetrag - beitragBAVAGSteuerFrei1);

		outputBavUmwandlung.setBAVBeitrag100AGSteuerFrei(beitragBAVAGSteuerFrei1Vorgabe);
		outputBavUmwandlung.setBAVBeitrag363AGSteuerFrei(beitragBAVAGSteuerFrei1);
		outputBavUmwandlung.setBAVBeitrag363ANSteuerFrei(beitragBAVANSteuerFreiVorgabe);
		
		// Variables are reused: the first now holds employer plus employee 363 tax-free, the
		// second the capped §100 part. With the example above, 110 + 190 + 40 = 340 before UKDZ.
		beitragBAVANSteuerFrei = beitragBAVAGSteuerFrei1 + beitragBAVANSteuerFreiVorgabe;
		beitragBAVAGSteuerFrei1 = beitragBAVAGSteuerFrei1Vorgabe;
		
		// UKDZ amounts, existing and new for support fund or direct promise, count as tax-free
		// in full and are not capped by the allowance.
		return beitragBAVANSteuerFrei + beitragBAVAGSteuerFrei1 + inputBAV.getBAVGesamtbeitragUKDZBestand() + beitragBAVANSteuerFreiUKDZ + agZuschussSteuerFreiUKDZ;
	}

	/// <summary>
	/// Mirrors ermittleSteuerBrutto with SV inputs: adjust mode corrects a given SV gross by the
	/// change in SV-free amount, and both modes floor at 0.
	/// </summary>
	private decimal ermittleSVBrutto(decimal vlBeitragAG, decimal bavBeitragSVFrei, decimal bavBeitragAG)
	{
		if (inputBAV.isSVBruttoAnpassen())
		{
			var differenz = bavBeitragSVFrei - outputBAV.getOutputBAV_VorUmwandlung().getBAVBeitragSVFrei();
			decimal svbrutto;
			if (inputBAV.getVLUmwidmung() == VLUmwidmung.NORMAL)
			{
			    svbrutto = Math.Max(inputBAV.getSVBruttoVorgabe()
					- inputBAV.getVLBeitragAGVorgabe() - inputBAV.getVLBeitragAGVorgabeErstbezug()
					+ inputBAV.getArbeitgeberBeitragStattVL() + inputBAV.getArbeitgeberBeitragStattVLErstbezug()
					+ inputBAV.getUebertragVLBeitragAGAufPG100() + inputBAV.getUebertragVLBeitragAGErstbezugAufPG100()
					+ vlBeitragAG + bavBeitragAG - differenz, 0);
			}
			else
			{
				svbrutto = Math.Max(inputBAV.getSVBruttoVorgabe() + bavBeitragAG - differenz, 0);
			}
			return svbrutto;
		}
		return Math.Max(inputBAV.getBruttogehalt() + inputBAV.getSonstigeBruttoBezuegeSV()
			+ vlBeitragAG
			+ inputBAV.getBAVBeitragAG363Bestand() + inputBAV.getBAVBeitragAG100Bestand() + inputBAV.getBAVBeitragAGUKDZBestand()
			+ bavBeitragAG - bavBeitragSVFrei, 0);
	}
		
	/// <summary>
	/// Like the tax split, except that the capped §100 part is taken out of the allowance before
	/// the 363 amounts. For the first plan group, the employer VL conversion amount is also
	/// recorded for the SV-free value without VL.
	/// </summary>
	private decimal ermittleBAVBeitragSVFrei(decimal bavBeitragAN, decimal agZuschuss, decimal agZuschussParagraph100,
	                                         IOutputBAV_Umwandlung outputBavUmwandlung, decimal agBeitragVLUmwandlung) 
	{
		decimal beitragBAVANSVFrei = 0;
		decimal beitragBAVANSVFreiUKDZ = 0;
		decimal beitragBAVAGSVFrei1 = 0;
		decimal beitragBAVAGSVFrei2 = 0;
		decimal agZuschussSVFreiUKDZ = 0;
		decimal agBeitragVLUmwandlungVorgabe = 0;
		switch(inputBAV.getRententyp())
		{
		case Rententyp.PENSIONSFONDS_NACH_72 : case Rententyp.PENSIONSKASSE_NACH_72 : case Rententyp.DIREKTVERSICHERUNG_NACH_72 : case Rententyp.CL_NO_GTD_RP_ANNUAL : case Rententyp.CL_NO_GTD_RP_MONTHLY : case Rententyp.CL_CAPITAL :
			beitragBAVANSVFrei = bavBeitragAN;
			beitragBAVAGSVFrei2 = agZuschuss;
			agBeitragVLUmwandlungVorgabe = agBeitragVLUmwandlung;
			break;
			
		case Rententyp.UNTERSTUETZUNGSKASSE : case Rententyp.DIREKTZUSAGE :
			beitragBAVANSVFreiUKDZ = bavBeitragAN;
			agZuschussSVFreiUKDZ = agZuschuss;
			break;
		}
		
		var maxFreibetrag = inputBAV.getFreibetragSV();
		
		var agZuschussSVFrei = inputBAV.getBAVBeitragAG100Bestand() + agZuschussParagraph100;
		var beitragBAVAGSVFrei1Vorgabe = Math.Min(agZuschussSVFrei, 40);
		// New share of the 40 cap after the existing §100 amount; negative when the existing
		// amount alone exceeds 40.
		var beitragBAVAGSVFrei100Erstbezug = beitragBAVAGSVFrei1Vorgabe - inputBAV.getBAVBeitragAG100Bestand();
		var beitragBAVAGSVFrei2Neu = agZuschussSVFrei - beitragBAVAGSVFrei1Vorgabe;
		var beitragBAVAGSVFrei363Gesamt = inputBAV.getBAVBeitragAG363Bestand() + beitragBAVAGSVFrei2 + beitragBAVAGSVFrei2Neu;
	    beitragBAVAGSVFrei1 = Math.Min(beitragBAVAGSVFrei363Gesamt, maxFreibetrag - beitragBAVAGSVFrei1Vorgabe);
		var beitragBAVAGSVFrei363Erstbezug = Math.Min(beitragBAVAGSVFrei363Gesamt, maxFreibetrag - beitragBAVAGSVFrei1Vorgabe);
		var beitragBAVAGSVFrei363ErstbezugOhneVL = Math.Min(beitragBAVAGSVFrei363Gesamt, maxFreibetrag - beitragBAVAGSVFrei1Vorgabe) - agBeitragVLUmwandlungVorgabe;
		// Employee gets the remainder. Example: allowance 300, §100 part 40, employer 363 of 110
		// leaves 150, so employee 250 becomes 150 and the return before UKDZ is 110 + 150 + 40 =
		// 300.
		var beitragBAVANSVFreiVorgabe = Math.Min(inputBAV.getBAVBeitragAN363Bestand() + beitragBAVANSVFrei, maxFreibetrag
		                                      - beitragBAVAGSVFrei1Vorgabe - beitragBAVAGSVFrei1);

		outputBavUmwandlung.setBAVBeitrag100AGSVFrei(beitragBAVAGSVFrei1Vorgabe);
		outputBavUmwandlung.setBAVBeitrag100AGSVFreiFuerErsparnis(beitragBAVAGSVFrei100Erstbezug);
		outputBavUmwandlung.setBAVBeitrag363AGSVFrei(beitragBAVAGSVFrei363Erstbezug);
		outputBavUmwandlung.setBAVBeitrag363AGSVFreiOhneVL(beitragBAVAGSVFrei363ErstbezugOhneVL);
		outputBavUmwandlung.setBAVBeitrag363ANSVFrei(beitragBAVANSVFreiVorgabe);
		
		beitragBAVANSVFrei = beitragBAVAGSVFrei1 + beitragBAVANSVFreiVorgabe;
		beitragBAVAGSVFrei1 = beitragBAVAGSVFrei1Vorgabe;
		// Employee UKDZ amounts have their own cap at the full allowance, independent of the 363
		// split above.
		var beitragBAVANSVFreiUKDZVorgabe = Math.Min(inputBAV.getBAVBeitragANUKDZBestand() + beitragBAVANSVFreiUKDZ, maxFreibetrag);
		outputBavUmwandlung.setBAVBeitragUKDZANSVFrei(beitragBAVANSVFreiUKDZVorgabe);
		
		// Existing and new employer UKDZ amounts are added uncapped.
		beitragBAVANSVFreiUKDZ = beitragBAVANSVFreiUKDZVorgabe + inputBAV.getBAVBeitragAGUKDZBestand() + agZuschussSVFreiUKDZ;
		
		return beitragBAVANSVFrei + beitragBAVAGSVFrei1 + beitragBAVANSVFreiUKDZ;
	}
	
	/// <summary>
	/// Equals the product contribution minus the employer part, because both add the same VL
	/// savings, gross conversion and VL conversion terms.
	/// </summary>
	private decimal ermittleBAVANBeitragOhneBestand(bool isZusatzBerechnung)
	{
		var bavBeitragAN = outputBAV.getVLUmwandlungBeitragAN() + outputBAV.getVLUmwandlungInvestitionErsparnisVL();
		if (!isZusatzBerechnung)
		{
		    bavBeitragAN += outputBAV.getBruttoumwandlung();
		}
		return bavBeitragAN;
	}

	/// <summary>
	/// Gross earnings are base salary plus the employer VL payment plus other gross bonuses of the
	/// GB kind.
	/// </summary>
	private decimal ermittleBruttoverdienst(decimal vlzuschuss)
	{
		var bruttoverdienst = inputBAV.getBruttogehalt();
		bruttoverdienst += vlzuschuss;
		bruttoverdienst += inputBAV.getSonstigeBruttoBezuegeGB();
		return bruttoverdienst;
	}

	/// <summary>
	/// Returns 0 under normal VL conversion because ermittleBAVBeitragAG then adds the employer VL
	/// to the pension contribution instead of the salary. Otherwise it is the employer VL net of
	/// replacements and transfers.
	/// </summary>
	private decimal ermittleVLBeitragAG()
	{
		if (inputBAV.isVLUmwandlung() && inputBAV.getVLUmwidmung() == VLUmwidmung.NORMAL)
		{
		    return 0;
		}
		return inputBAV.getVLBeitragAGVorgabe() + inputBAV.getVLBeitragAGVorgabeErstbezug()
			- inputBAV.getArbeitgeberBeitragStattVL()
			- inputBAV.getArbeitgeberBeitragStattVLErstbezug()
			- inputBAV.getUebertragVLBeitragAGAufPG100()
			- inputBAV.getUebertragVLBeitragAGErstbezugAufPG100();
	}

	/// <summary>
	/// AgZuschuss wird in der Eingabemaske in zwei Feldern eingetragen.
	/// 1. BAV Beitrag
	/// 2. Prozentualer BAV Beitrag
	/// 
	/// Es werden ebenso 3 Varianten für den Prozentualen Zuschuss unterstützt:
	/// 1. Vom Umwandlungsbetrag
	/// 2. Vom Umwandlungsbetrag mit VL
	/// 3. Vom Umwandlungsbetrag mit VL abzüglich VL-Beitrag des Arbeitgebers
	/// </summary>
	private decimal ermittleAGZuschuss()
	{
		// beitragAN and beitragAg are only bases for the percentage variants and stay 0 without VL
		// conversion.
		var beitragAN = 0m;
		var beitragAg = 0m;
		if (inputBAV.isVLUmwandlung()) 
		{
			if(inputBAV.getVLUmwidmung() == VLUmwidmung.NORMAL)	{
			    beitragAN = inputBAV.getVLBeitragANVorgabeNachUmwandlung() + inputBAV.getVLBeitragAGVorgabe() +
					inputBAV.getVLBeitragAGVorgabeErstbezug() + outputBAV.getVLUmwandlungInvestitionErsparnisVL()
					- inputBAV.getArbeitgeberBeitragStattVL() - inputBAV.getArbeitgeberBeitragStattVLErstbezug();
				beitragAg = inputBAV.getVLBeitragAGVorgabe() + inputBAV.getVLBeitragAGVorgabeErstbezug()
					- inputBAV.getArbeitgeberBeitragStattVL() - inputBAV.getArbeitgeberBeitragStattVLErstbezug();
			}
			else
			{
				beitragAN = inputBAV.getVLBeitragANVorgabeNachUmwandlung() + 
					outputBAV.getVLUmwandlungInvestitionErsparnisVL();
			}
		}
		// Fixed employer contribution minus everything transferred to §100.
		var beitragBAV = inputBAV.getAGBeitragFix() - inputBAV.getUebertragBeitragAGAufPG100()
			- inputBAV.getUebertragVLBeitragAGAufPG100() - inputBAV.getUebertragVLBeitragAGErstbezugAufPG100();

		var prozentBeitrag = 0m;
		switch (inputBAV.getAGBeitragProzentArt())
		{
		case ProzentAGZuschussArt.UMWANDLUNGSBETRAG:
			// The given percentage is a factor. Example: conversion 200 at 0.15 gives 30.00. A
			// percentage type outside these three cases leaves the percentage part at 0.
			prozentBeitrag = MathUtilsJN.roundDefault(
			    outputBAV.getBruttoumwandlung() * inputBAV.getAGBeitragProzentVorgabe());
			break;
		case ProzentAGZuschussArt.UMWANDLUNGSBETRAG_VL_MITABZUG:
			prozentBeitrag = MathUtilsJN.roundDefault((outputBAV.getBruttoumwandlung()
				+ beitragAN) * inputBAV.getAGBeitragProzentVorgabe());
			break;
		case ProzentAGZuschussArt.UMWANDLUNGBETRAG_MINUS_VL_MITABZUG:
			prozentBeitrag = MathUtilsJN.roundDefault((outputBAV.getBruttoumwandlung()
				+ beitragAN - beitragAg) * inputBAV.getAGBeitragProzentVorgabe());
			break;
		}

		if (inputBAV.isBegrenzungBAVAGZuschussProzent()) 
		{
			var beitragBav = inputBAV.getBAVBeitragAG363Bestand() + inputBAV.getBAVBeitragAG100Bestand() + inputBAV.getBAVBeitragAGUKDZBestand();
			// Limits the percentage to the percentage of the SV allowance, minus existing employer
			// contributions, floored at 0. Example: allowance 300 at 0.15 is 45, existing 20
			// leaves at most 25.
			var maxBeitrag = Math.Max((inputBAV.getFreibetragSV() * inputBAV.getAGBeitragProzentVorgabe()) - beitragBav, 0);
			prozentBeitrag = Math.Min(prozentBeitrag, maxBeitrag);
		}

		beitragBAV += prozentBeitrag;
		// The percentage part is published in euro for other consumers; the SV saving added next
		// is read from outputBAV and must already be set.
		outputBAV.setAGBeitragProzentEuro(prozentBeitrag);
		beitragBAV += outputBAV.getAGBeitragSVErsparnis();
		// Includes the §100 amount, which the caller subtracts again to get the employer share
		// without §100.
		beitragBAV += inputBAV.getAGBeitragParagraph100();
		return beitragBAV;
	}
		
	private decimal getPauschalsteuer(decimal gehalt)
	{
		var pauschalsteuer = 0m;
		// Two percent of the given gross, rounded, but only for non-trainees at or below the
		// mini-job limit. Example: 500 gives 10.00 when the limit is at least 500.
		if (!inputBAV.isAzubi() && gehalt <= inputBAV.getMinijobgrenze())
	    {
			pauschalsteuer = MathUtilsJN.roundDefault(gehalt * 2 / 100);
		}
		return pauschalsteuer;
	}

	/// <summary>
	/// Werden die VL-Vorgaben ignoriert (VL-Umwandlung) wird der zu übernehmende Beitrag nicht hinzugerechnet
	/// </summary>
	private decimal ermittleVlGesamtBeitrag()
	{
		// Under VL conversion the VL goes into the pension contribution, so none is deducted from
		// net pay.
		if (inputBAV.isVLUmwandlung())
		{
		    return 0m;
		}
		var vlBeitragAN = 0m;

		vlBeitragAN += inputBAV.getVLBeitragANVorgabeNachUmwandlung();
		if (inputBAV.getVLUmwidmung() == VLUmwidmung.NORMAL) 
		{
			// Under normal VL, the net employer VL is added to the employee VL and deducted from
			// net pay as one VL total.
			vlBeitragAN += inputBAV.getVLBeitragAGVorgabe() + inputBAV.getVLBeitragAGVorgabeErstbezug()
				- inputBAV.getArbeitgeberBeitragStattVL() - inputBAV.getArbeitgeberBeitragStattVLErstbezug()
				- inputBAV.getUebertragVLBeitragAGAufPG100() - inputBAV.getUebertragVLBeitragAGErstbezugAufPG100();
		} ;
		return vlBeitragAN;
	}

	/// <summary>
	/// bavzuschuss is the employer pension contribution from ermittleBAVBeitragAG; the employee
	/// parts come from outputBAV. The gross conversion is skipped for a Zusatz calculation.
	/// </summary>
	private decimal ermittleBAVProduktBeitrag(decimal bavzuschuss, bool isZusatzBerechnung)
	{
		var bavBeitragAN = bavzuschuss + outputBAV.getVLUmwandlungInvestitionErsparnisVL();
		if (!isZusatzBerechnung)
		{
		    bavBeitragAN += outputBAV.getBruttoumwandlung();
		}
		bavBeitragAN += outputBAV.getVLUmwandlungBeitragAN();
		return bavBeitragAN;
	}

	private decimal ermittleBAVBeitragAG(decimal agZuschuss)
	{
		var bavBeitragAG = agZuschuss;
		// Under normal VL conversion, the employer VL net of replacements moves into the employer
		// pension contribution, which matches ermittleVLBeitragAG returning 0.
		if (inputBAV.isVLUmwandlung() && inputBAV.getVLUmwidmung()==VLUmwidmung.NORMAL) {
			bavBeitragAG += inputBAV.getVLBeitragAGVorgabe() + inputBAV.getVLBeitragAGVorgabeErstbezug()
				- inputBAV.getArbeitgeberBeitragStattVL() - inputBAV.getArbeitgeberBeitragStattVLErstbezug();
		};
		return bavBeitragAG;
	}

	}
}
