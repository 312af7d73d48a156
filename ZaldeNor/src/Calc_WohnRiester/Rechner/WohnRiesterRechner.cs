/*
 * Validates a WohnRiesterInput, builds a fresh WohnRiesterOutput for it, derives a
 * VersorgungswegeInput for the Riester pension part, and then runs four sub-calculators in a fixed
 * order against that one shared output object. Only the savings-phase calculator also receives the
 * derived pension input. The current input, output and derived input are kept in instance fields
 * that each call to getWohnRiester overwrites. Validation can also write into the caller's person
 * data, because it fills in a default pension end date where none was given.
 */
using System;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using ZaldeNor.Calc_Base_Versorgungswege.Input.Types;
using ZaldeNor.Calc_WohnRiester.Output;
using ZaldeNor.Calc_WohnRiester.Input;
using ZaldeNor.Calc_WohnRiester.Input.Types;

namespace ZaldeNor.Calc_WohnRiester.Rechner
{
	/// <summary> Diese Klasse berechnet einen WohnRiester-Vertrag.
	/// </summary>
	public sealed class WohnRiesterRechner
	{
		/// <summary>
		/// Does no work itself; the four sub-calculators are created by the field initializers
		/// below.
		/// </summary>
		public WohnRiesterRechner()
		{
		}
		
		/// <summary>
		/// The sub-calculators are created once per instance and reused for every call to
		/// getWohnRiester on that instance.
		/// </summary>
		private readonly WohnRiesterRechnerAnsparphase ansparphase = new WohnRiesterRechnerAnsparphase();
		private readonly WohnRiesterRechnerDarlehensphase darlehensphase = new WohnRiesterRechnerDarlehensphase();
		private readonly WohnRiesterRechnerRiesterBesteuerung riesterBesteuerung = new WohnRiesterRechnerRiesterBesteuerung();
		private readonly WohnRiesterRechnerRiesterVorteil riesterVorteil = new WohnRiesterRechnerRiesterVorteil();
		/// <summary>
		/// These three fields hold the values of the most recent getWohnRiester call, so every call
		/// on the same instance reads and replaces the same fields.
		/// </summary>
		private WohnRiesterOutput output;
		private WohnRiesterInput input;
		private VersorgungswegeInput inputRiester;
		
		/// <summary>
		/// @param input1
		/// * die WohnRiester-Eingabedaten
		/// @return output
		/// * die WohnRiester-Ausgabedaten
		/// @throws WohnRiesterRechnerValidationException
		/// * bei ungültigen Eingabedaten
		/// </summary>
		public WohnRiesterOutput getWohnRiester(WohnRiesterInput input1)
		{
			// The null check runs before ValidateInput, because ValidateInput dereferences the
			// input on its first line.
			if (input1 == null)
			{
				throw new System.ArgumentNullException("input");
			}
			
			// Ausfuehrliche Validierung
			ValidateInput(input1);
			
			// The fields are assigned only after validation has passed, so a rejected input leaves
			// the previous call's input and output in place.
			input = input1;
			output = new WohnRiesterOutput(input);
			
			// Inputdaten für Rentenversorgungsrechner erstellen
			this.inputRiester = getVersorgungswegeInputForRiester();
			
			// inputRiester has to be built before this point, because
			// getVersorgungswegeInputForRiester reads the input field assigned above; the phases
			// then run in this order on the same output.
			this.ansparphase.berechneAnsparphase(input, output, inputRiester);
			this.darlehensphase.berechneDarlehensphase(input, output);
			this.riesterBesteuerung.berechneRiesterBesteuerung(input, output);
			this.riesterVorteil.berechneRiesterVorteil(input, output);
			
			// Returns the same object that stays in the output field until the next call.
			return output;
		}
		
		// Validierung der Eingabeparameter
		private static void  ValidateInput(WohnRiesterInput input)
		{
			// Person data and savings start year are checked first, because the later date checks
			// call methods on both of them.
			if (input.getPersonendatenVI() == null)
			{
				throw new WohnRiesterRechnerValidationException("input.PersonendatenVI", "input.PersonendatenVI Wert darf nicht null sein");
			}
			
			if (input.getAnsparStartjahr() == null)
			{
				throw new WohnRiesterRechnerValidationException("input.AnsparStartjahr", "input.AnsparStartjahr Wert darf nicht null sein");
			}
			
			if (input.getAnsparDauer() < 0)
			{
				throw new WohnRiesterRechnerValidationException("input.AnsparDauer", "input.AnsparDauer muss >= 0 sein");
			}
			
			// A zero savings duration allows no building-loan duration; for example, AnsparDauer 0
			// with BauspardarlehensDauer 5 is rejected.
			if ((input.getAnsparDauer() == 0) && (input.getBauspardarlehensDauer() != 0))
			{
				throw new WohnRiesterRechnerValidationException("input.BauspardarlehensDauer", "input.BauspardarlehensDauer muss = 0 sein, wenn Anspardauer = 0");
			}
			
			if (input.getDarlehensDauer() < 0)
			{
				throw new WohnRiesterRechnerValidationException("input.DarlehensDauer", "input.DarlehensDauer muss >= 0 sein");
			}
			
			// The building-loan duration and the financing savings duration must both fit inside
			// the total loan duration.
			if (input.getBauspardarlehensDauer() > input.getDarlehensDauer())
			{
				throw new WohnRiesterRechnerValidationException("input.BauspardarlehensDauer", "input.BauspardarlehensDauer muss <= DarlehensDauer sein");
			}
			
			if (input.getFinanzierungsbausparAnsparDauer() > input.getDarlehensDauer())
			{
				throw new WohnRiesterRechnerValidationException("input.FinanzierungsbausparAnsparDauer", "input.FinanzierungsbausparAnsparDauer muss <= DarlehensDauer sein");
			}
			
			// Startdatum der Riesterrente darf nicht vor dem 60. Geburtstag des VI liegen
			if (input.getRiesterRentenStartDatum().compareDate(input.getPersonendatenVI().getGeburtsdatum().addYears(60)) == - 1)
			{
				// compareDate returning -1 is taken to mean the pension start lies before the 60th
				// birthday; for example, with a birth date of 1970-05-10, a start of 2030-01-01 is
				// rejected, while 2030-05-10 passes.
				throw new WohnRiesterRechnerValidationException("input.RiesterRentenStartjahr", "input.RiesterRentenStartjahr muss >= Geburtsjahr_VI + 60 sein");
			}
			
			// Startdatum der Riesterrente darf nicht in der Anspar- oder Darlehensphase liegen
			if (input.getRiesterRentenStartDatum().getYear() < input.getAnsparStartjahr().getYear() + input.getAnsparDauer() + input.getDarlehensDauer())
			{
				// The pension start year may equal, but not precede, the year the loan phase ends;
				// for example, AnsparStartjahr 2010, AnsparDauer 10 and DarlehensDauer 15 require
				// a start year of at least 2035.
				throw new WohnRiesterRechnerValidationException("input.RiesterRentenStartjahr", "input.RiesterRentenStartjahr muss >= Geburtsjahr_VI + 60 sein und > AnsparStartjahr + AnsparDauer + DarlehensDauer");
			}
			
			// The following rates, cost rates and counts only have to be non-negative; zero is
			// accepted for each of them.
			if (input.getZinsAnsparphaseRiesterRente() < new decimal(0))
			{
				throw new WohnRiesterRechnerValidationException("input.ZinsAnsparphaseRiesterRente", "input.ZinsAnsparphaseRiesterRente muss >= 0 sein");
			}
			
			if (input.getVerwaltungskostenSatzRiesterRente() < new decimal(0))
			{
				throw new WohnRiesterRechnerValidationException("input.VerwaltungskostenSatzRiesterRente", "input.VerwaltungskostenSatzRiesterRente muss >= 0 sein");
			}
			
			if (input.getAbschlusskostenSatzRiesterRente() < new decimal(0))
			{
				throw new WohnRiesterRechnerValidationException("input.AbschlusskostenSatzRiesterRente", "muss >= 0 sein");
			}
			
			if (input.getAnzahlVerteiljahreRiesterRente() < 0)
			{
				throw new WohnRiesterRechnerValidationException("input.AnzahlVerteiljahreRiesterRente", "muss >= 0 sein");
			}
			
			if (input.getZinsWiederanlageSteuerersparnis() < new decimal(0))
			{
				throw new WohnRiesterRechnerValidationException("input.ZinsWiederanlageSteuerersparnis", "muss >= 0 sein");
			}
			
			if (input.getZinsAnsparphaseBausparvertrag() < new decimal(0))
			{
				throw new WohnRiesterRechnerValidationException("input.ZinsAnsparphaseBausparvertrag", "muss >= 0 sein");
			}
			
			if (input.getZinsDarlehensphaseBausparvertrag() < new decimal(0))
			{
				throw new WohnRiesterRechnerValidationException("input.ZinsDarlehensphaseBausparvertrag", "muss >= 0 sein");
			}
			
			if (input.getMindestZuteilungsQuote() <= new decimal(0) || input.getMindestZuteilungsQuote() >= new decimal(1))
			{
				// Both limits are exclusive, so 0.4 passes while 0 and 1 are rejected.
				throw new WohnRiesterRechnerValidationException("input.MindestZuteilungsQuote", "muss > 0 und < 1 sein");
			}
			
			if (input.getQuoteBausparabschlussgebuehr() < new decimal(0))
			{
				throw new WohnRiesterRechnerValidationException("input.QuoteBausparabschlussgebuehr", "muss >= 0 sein");
			}
			
			if (input.getZinsBankdarlehen() < new decimal(0))
			{
				throw new WohnRiesterRechnerValidationException("input.ZinsBankdarlehen", "muss >= 0 sein");
			}
			
			if (input.getZinsFestdarlehen() < new decimal(0))
			{
				throw new WohnRiesterRechnerValidationException("input.ZinsFestdarlehen", "muss >= 0 sein");
			}
			
			if (input.getImmobilienpreis() < new decimal(0))
			{
				throw new WohnRiesterRechnerValidationException("input.Immobilienpreis", "muss >= 0 sein");
			}
			
			if (input.getEigenkapital() < new decimal(0))
			{
				throw new WohnRiesterRechnerValidationException("input.Eigenkapital", "muss >= 0 sein");
			}
			
			if (input.getGrenzsteuersatzGesamtHeute() < new decimal(0))
			{
				throw new WohnRiesterRechnerValidationException("input.GrenzsteuersatzGesamtHeute", "muss >= 0 sein");
			}
			
			if (input.getGrenzsteuersatzGesamtImAlter() < new decimal(0))
			{
				throw new WohnRiesterRechnerValidationException("input.GrenzsteuersatzGesamtImAlter", "muss >= 0 sein");
			}
			
			if (input.getKinder() == null)
			{
				// Kinder is passed unchanged into the pension input later, so it must be present
				// here.
				throw new WohnRiesterRechnerValidationException("input.Kinder", "Wert darf nicht null sein");
			}
			
			if (input.getAnzahlVerteiljahreRiesterBausparvertrag() < 0)
			{
				throw new WohnRiesterRechnerValidationException("input.AnzahlVerteiljahreRiesterBausparvertrag", "muss >= 0 sein");
			}
			
			// The primary person is always validated; the partner only when present, and
			// validating either one may write a default end date into that person's data.
			ValidatePersonendaten(input.getPersonendatenVI(), input, Common_Base_Calc.Types.Enums.VIPA.VI);
			if (input.getPersonendatenPA() != null)
			{
				ValidatePersonendaten(input.getPersonendatenPA(), input, Common_Base_Calc.Types.Enums.VIPA.PA);
			}
			
			// Immobilienpreis muss größer sein als EK
			if (input.getEigenkapital() >= input.getImmobilienpreis())
			{
				// Equal values are rejected too; for example, a price of 300000 with equity of
				// 300000 fails.
				throw new WohnRiesterRechnerValidationException("input.Immobilienpreis", "Der Immobilienpreis muss größer sein als das Eigenkapital");
			}
		}
		
		private static void  ValidatePersonendaten(WohnRiesterPersonendaten personendaten, WohnRiesterInput input, VIPA vipa)
		{
			// A date whose year is 1 is treated as not supplied.
			if (personendaten.getGeburtsdatum().getYear() == 1)
			{
				throw new WohnRiesterRechnerValidationException("VIPA.Geburtsdatum", "Geburtsdatum muss übergeben werden");
			}
			
			// wenn nicht gesetzt, wird bis 85 gerechnet.
			if (personendaten.getRentenEndDatum().getYear() == 1)
			{
				// The default end date is written back into the input's person data, so
				// getPersonenDatenFromInput later reads it; for example, born 1965-03-01 gives
				// 2050-03-01.
				personendaten.setRentenEndDatum(personendaten.getGeburtsdatum().addYears(85));
			}
			
			// Enddatum muss > Startdatum sein
			if (vipa != VIPA.PA && personendaten.getRentenEndDatum().compareDate(input.getRiesterRentenStartDatum()) == - 1)
			{
				// This end-date check runs only for the primary person, while a partner still
				// receives the default end date above.
				throw new WohnRiesterRechnerValidationException("VIPA.RentenEndDatum", "Muss größer als input.RiesterRentenStartDatum sein");
			}
			
			if (personendaten.getBruttogehaltAlleJahre() == null)
			{
				throw new WohnRiesterRechnerValidationException("VIPA.BruttogehaltAlleJahre", "Wert darf nicht null sein");
			}

            // The constant contribution is optional, and only a negative amount is rejected, so
            // zero passes.
            if (personendaten.getHoeheKonstanterBeitrag() != null && personendaten.getHoeheKonstanterBeitrag().getBetragswert() < 0)
            {
                throw new WohnRiesterRechnerValidationException("VIPA.HoeheKonstanterBeitrag.Betragswer", "muss > 0 sein");
            }
		}
		
		/// <summary>
		/// Reads the instance field input, so it only works after getWohnRiester has assigned that
		/// field.
		/// </summary>
		private VersorgungswegeInput getVersorgungswegeInputForRiester()
		{
			// Rentenversorgungsrechner initialisieren
			VersorgungswegeInput versorgungswegeInputForRiester = new VersorgungswegeInput();
			
			if (input.getPersonendatenVI() != null)
			{
				versorgungswegeInputForRiester.setPersonendaten(Common_Base_Calc.Types.Enums.VIPA.VI, getPersonenDatenFromInput(input.getPersonendatenVI()));
			}
			
			// A partner entry is added only when partner data exists; the primary person was
			// already required by validation.
			if (input.getPersonendatenPA() != null)
			{
				versorgungswegeInputForRiester.setPersonendaten(Common_Base_Calc.Types.Enums.VIPA.PA, getPersonenDatenFromInput(input.getPersonendatenPA()));
			}
			
			versorgungswegeInputForRiester.setKinder(input.getKinder());
			versorgungswegeInputForRiester.setZinsAnsparphase(input.getZinsAnsparphaseRiesterRente());
			versorgungswegeInputForRiester.setGrenzsteuersatzGesamtHeute(input.getGrenzsteuersatzGesamtHeute());
			versorgungswegeInputForRiester.setGrenzsteuersatzGesamtImAlter(input.getGrenzsteuersatzGesamtImAlter());
			versorgungswegeInputForRiester.setVerwaltungskostenSatz(input.getVerwaltungskostenSatzRiesterRente());
			versorgungswegeInputForRiester.setAbschlusskostenSatz(input.getAbschlusskostenSatzRiesterRente());
			versorgungswegeInputForRiester.setAnzahlVerteiljahre(input.getAnzahlVerteiljahreRiesterRente());
			versorgungswegeInputForRiester.setAusgabeaufschlagSatz(input.getAusgabeaufschlagSatzRiesterRente());
			// The pension type is always lifelong and cannot be chosen through the input.
			versorgungswegeInputForRiester.setRententyp(Common_Base_Calc.Types.Enums.Rententyp.LEBENSLANG);
			versorgungswegeInputForRiester.setGrenzsteuersatzEinkommensteuer(input.getGrenzsteuersatzEinkommensteuer());
			versorgungswegeInputForRiester.setGrenzsteuersatzSolidaritaetszuschlag(input.getGrenzsteuersatzSolidaritaetszuschlag());
			versorgungswegeInputForRiester.setGrenzsteuersatzKirchensteuer(input.getGrenzsteuersatzKirchensteuer());
			
			return versorgungswegeInputForRiester;
		}
		
		/// <summary>
		/// Copies a person's own fields and derives the contribution schedule from the shared
		/// savings start year and pension start date.
		/// </summary>
		private Personen getPersonenDatenFromInput(WohnRiesterPersonendaten personendaten)
		{
			// Personendaten übernehmen
			Personen personen = new Personen();
			
			personen.setBerufsgruppe(personendaten.getBerufsgruppe());
			personen.setEinkommen(personendaten.getBruttogehaltAlleJahre());
			personen.setHatKinderzulage(personendaten.isHatKinderzulage());
			personen.setRiesterauswahl(personendaten.getRiesterAuswahl());
			personen.setHoeheKonstanterBeitrag(personendaten.getHoeheKonstanterBeitrag());
			personen.setGeburtsdatum(personendaten.getGeburtsdatum());
			personen.setRentenbeginnDatum(input.getRiesterRentenStartDatum());
			personen.setRentenEndDatum(personendaten.getRentenEndDatum());
			personen.setFoerderfaehig(personendaten.isIstFoerderfaehig());
			personen.setFamilienstand(personendaten.getFamilienstand());
			
			// The number of contribution years is the difference between the pension start year
			// and the savings start year; for example, 2040 minus 2010 gives 30. The same count is
			// reused as the number of savings-phase years below.
			personen.setBeitragszahlungsDauer(input.getRiesterRentenStartDatum().getYear() - input.getAnsparStartjahr().getYear());
			// The savings amount is set with both amount arguments zero and spans from the savings
			// start to one year before the pension starts.
			personen.setSparleistung(new Betrag(new decimal(0), new decimal(0), input.getAnsparStartjahr(), input.getRiesterRentenStartDatum().addYears(- 1)));
			personen.setZahlungsweise(Zahlungsweise.JAEHRLICH);
			personen.setBeitragsbeginn(input.getAnsparStartjahr());
			// The last savings year is one year before the pension start; for example, a start of
			// 2040-07-01 gives 2039-07-01.
			personen.setStartdatumAnsparphaseEndjahr(input.getRiesterRentenStartDatum().addYears(- 1));
			personen.setAnzahlJahreAnsparphase(personen.getBeitragszahlungsDauer());
			// A full twelve months of payments is assumed for the final savings year, matching the
			// yearly payment mode set above.
			personen.setAnzahlMonateMitSparleistungAnsparEndjahr(12);
			personen.setUnisexEnddatum(personendaten.getUnisexEndjahr());
			
			return personen;
		}
	}
}
