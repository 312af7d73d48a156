/*
 * Links employee records of the bAV-Kollektiv-Angebots-Rechner with single customers of the BAVGR2
 * calculation module. createKunde builds and initialises a Kunde with a freshly loaded BAVGR2
 * scenario. It then copies an employee's personal, tax, wage and social insurance data into that
 * customer and fills three bAV proposals of the first Versorgung person. saveMitarbeiter copies
 * the same data back from such a customer onto an employee, turning the monthly proposal amounts
 * into yearly ones. The scenario also holds a list of employee groups, which findGroup and
 * findMitarbeiter search, and two folder strings, while deregisterEvents detaches and
 * deinitialises a customer's scenario.
 */
namespace Tool_Core.VALNENO.Model.Szenariodaten {
    using Common_Base.Application;
    using Common_Base_Calc.Types.Enums;
    using Common_Base_Calc.Types.Personendaten.Interfaces;
    using Common_Core.Model.Kundendaten;
    using Common_Core.Model.Personendaten;
    using Common_Core.Model.SzenarioDaten;
    using Common_Core.Model.SzenarioDaten.Interfaces;
    using EvraRia.Collection;
    using EvraRia.Collection.Interfaces;
    using EvraRia.Util;
    using System;
    using Tool_Core.VALNENO.Application;
    using Tool_Core.BAVGR2.Model.SzenarioDaten;
    using Tool_Core.VALNENO.Model.Interfaces;

    /// <summary>
    /// Das Szenario für den bAV-Kollektiv-Angebots-Rechner
    /// </summary>
    public class VALNENOSzenario : Szenario {

        /// <summary>
        /// Folder string for the Kampagne proposals; this class only stores it and returns it
        /// through its getter and setter, and it stays null until set.
        /// </summary>
        private String currentFolderKampagneVorschlag;
        /// <summary>
        /// Folder string for the Umsetzung analyses, handled exactly like the Kampagne folder.
        /// </summary>
        private String currentFolderUmsetzungAnalysen;
        /// <summary>
        /// Employee groups that findGroup searches. The constructor starts it as an empty list, and
        /// the Mitarbeitergruppen property needs it to be a ListJN.
        /// </summary>
        private IListJN<Mitarbeitergruppe> mitarbeitergruppen;

        /// <summary>
        /// Default-Konstruktor
        /// </summary>
        public VALNENOSzenario() {
            // Starting with an empty list lets findGroup run on a new scenario and return null
            // without failing. Passing null to setMitarbeitergruppen removes that guarantee.
            mitarbeitergruppen = new ListJN<Mitarbeitergruppe>();
        }

        /// <summary>
        /// Erzeugt einen (bereits initialisierten) Kunden für das bAV-Kollektiv-Rechner-Tool anhand von Mitarbeiterdaten
        /// </summary>
        /// <param name="mitarbeiter">der Mitarbeiter</param>
        /// <param name="rententyp">der Rententyp</param>
        /// <param name="isDatenuebernahme">gibt an, ob die Kundendaten durch das bAV-Kollektiv-Tool (<code>true</code>)
        /// oder durch die Angebotsrechner-Übernahme (<code>false</code>) übergeben sind.</param>
        /// <returns>der erzeugte Kunde</returns>
        public static Kunde createKunde(IMitarbeiter mitarbeiter, Rententyp rententyp, bool isDatenuebernahme) {
            // The customer class comes from the application definition and is instantiated through
            // its ClassReference, so the cast needs the configured class to be a Kunde.
            Kunde kunde = (Kunde) ClassReference.instantiate(Common_Base.Config.ConfigManager.getInstance().getApplicationDefinition().getKunde());
            // The module key BAVGR2 must match the one createSzenario uses, so the scenario class
            // that gets loaded belongs to the module set as the current program.
            kunde.setAktuellesProgramm(Common_Base.Config.ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("BAVGR2"));

            KundenProgramme kundenProgramme = new KundenProgramme();
            Kundenverwaltung kundenverwaltung = Kundenverwaltung.getInstance();
            // The KundenProgramme is created new here, so the scenario information just added is
            // the only entry and is read back at index 0 on the next line.
            kundenProgramme.addSzenarioInformation(createSzenario(isDatenuebernahme), false);
            // The scenario is loaded before kunde.init() and attached only after it, so init runs
            // on a customer that has no scenario yet.
            ISzenario szenario = kundenverwaltung.ladeSzenario(kunde, kundenProgramme.getSzenarioInformationen(0));
            szenario.setRegisterCustomSettings(false);
            kunde.init();
            kunde.setSzenario(szenario);

            // The new-customer presets run after the scenario is attached. Every employee value
            // below is written later, so it wins over a preset on the same field.
            VoreinstellungenNeuKunde voreinstellungenNeukunde = new VoreinstellungenNeuKunde();
            voreinstellungenNeukunde.setVoreinstellungenNeukunde(kunde);

            Person person = kunde.getInteressent();
            person.setName(mitarbeiter.getName());
            person.setVorname(mitarbeiter.getVorname());
            person.setGeburtsdatum(mitarbeiter.getGeburtsdatum());
            person.setGeschlecht(mitarbeiter.getGeschlecht());
            person.setAnrede(mitarbeiter.getAnrede());
            kunde.setBundesland(mitarbeiter.getBundesland());
            // The person's tax class must be set before the takeover block, because that block
            // reads the class back from person and not from the employee.
            person.setLohnsteuerklasse(mitarbeiter.getLohnsteuerklasse());
            
            // bei der Datenübernahme nur Steuerklassen 2=4, 3,3 und 4,2 zulassen
            if (isDatenuebernahme) {
                if (mitarbeiter.getLohnsteuerklasse().Equals(Lohnsteuerklasse.III)
                    || mitarbeiter.getLohnsteuerklasse().Equals(Lohnsteuerklasse.II)
                    || mitarbeiter.getLohnsteuerklasse().Equals(Lohnsteuerklasse.IV)) {
                    kunde.setVerheiratet(true);
                    if(person.getLohnsteuerklasse().Equals(Lohnsteuerklasse.II)) {
                        kunde.getEhegatte().setLohnsteuerklasse(Lohnsteuerklasse.IV);
                    }
                    if (person.getLohnsteuerklasse().Equals(Lohnsteuerklasse.IV)) {
                        kunde.getEhegatte().setLohnsteuerklasse(Lohnsteuerklasse.II);
                    }
                    if (person.getLohnsteuerklasse().Equals(Lohnsteuerklasse.III)) {
                        kunde.getEhegatte().setLohnsteuerklasse(Lohnsteuerklasse.III);
                    }
                }            
            }
            
            kunde.setFaktorF(mitarbeiter.getFaktorF());
            // The gross salary is written as the Betragswert of the person's income, which is the
            // same place saveMitarbeiter reads it from.
            person.getEinnahmen().getBruttogehalt().setBetragswert(mitarbeiter.getBruttogehalt());
            person.setKirchensteuerpflichtig(mitarbeiter.isKirchensteuerpflichtig());

            // The retirement age is written here and again, as the VALBEREL value, further below.
            person.getGrunddaten().setRentenbeginnAlter(mitarbeiter.getRentenbeginnalter());

            // Wage data are copied field by field into the person's existing ILohndaten object.
            ILohndaten lohndaten = person.getLohndaten();
            lohndaten.setPflegezuschlag(mitarbeiter.getLohndaten().isPflegezuschlag());
            lohndaten.setKinderfreibetrag(mitarbeiter.getLohndaten().getKinderfreibetrag());
            lohndaten.setVLBeitragArbeitgeber(mitarbeiter.getLohndaten().getVLBeitragArbeitgeber());
            lohndaten.setVLBeitragArbeitnehmer(mitarbeiter.getLohndaten().getVLBeitragArbeitnehmer());
            person.setLohnsteuerfreibetrag(mitarbeiter.getFreibetrag());
            person.setLohnsteuerhinzurechnungsbetrag(mitarbeiter.getHinzurechnungsbetrag());
            lohndaten.setNettoAbBezuege(mitarbeiter.getLohndaten().getNettoAbBezuege());
            lohndaten.setBruttoBezuege(mitarbeiter.getLohndaten().getBruttoBezuege());
            lohndaten.setSteuerBruttoAnpassen(mitarbeiter.getLohndaten().isSteuerBruttoAnpassen());
            lohndaten.setSteuerBrutto(mitarbeiter.getLohndaten().getSteuerBrutto());
            lohndaten.setSVBruttoAnpassen(mitarbeiter.getLohndaten().isSVBruttoAnpassen());
            lohndaten.setSVBrutto(mitarbeiter.getLohndaten().getSVBrutto());

            // The person's existing social insurance object is filled below; the health insurance
            // status comes from the employee.
            ISozialversicherungsdaten svDaten = person.getSozialversicherungsdaten();
            kunde.setVersorgungssituation(mitarbeiter.getVersorgungssituation());
            svDaten.setStatusKrankenversicherung(mitarbeiter.getKrankenversicherung());
            // The employee is employed liable to social insurance, as the module's own insurance inputs take him.
            person.setBerufsgruppe(Berufsgruppe.ArbeitnehmerSV);
            svDaten.setBeitragKPVPrivatEingegeben(mitarbeiter.getBeitragPKV());
            svDaten.setBeitragPrivateKrankenPflegeVersicherungAbsetzbar(mitarbeiter.getAbzugsfaehigPKV());
            // The Komfortleistung preset is always set to the PKV health-benefit option, whatever
            // the employee record holds.
            svDaten.setVorgabeKomfortleistung(VorgabeKomfortleistung.PKV_Gesundheitsleistungen_ist_vorgegeben);
            svDaten.setZusatzBeitragGKV(mitarbeiter.getZusatzBeitragGKV());
            person.getGrunddaten().setRentenbeginnAlterVALBEREL(mitarbeiter.getRentenbeginnalter());

            kunde.setAdresse(mitarbeiter.getAdresse());

            // The cast needs the scenario loaded from the BAVGR2 module class to be a
            // BAVGRSzenario2; any other type throws InvalidCastException.
            BAVGRSzenario2 bAVGRSzenario = (BAVGRSzenario2)kunde.getSzenario();
            PersonBAVGR ersteVersorgungIPerson = bAVGRSzenario.getPersonBAVGRVI();

            // All bAV data go onto way 1 of the first Versorgung person, and the rententyp
            // argument becomes the chosen way.
            ersteVersorgungIPerson.setAusgewaehlterWeg1(rententyp);
            ersteVersorgungIPerson.getBAVDatenWeg1().setVLUmwandlung(mitarbeiter.isUmwandlungVL());
            ersteVersorgungIPerson.getBAVDatenWeg1().setInvestitionErsparnisVL(mitarbeiter.isInvestitionErsparnisVL());
            ersteVersorgungIPerson.getBAVDatenWeg1().setFixerArbeitgeberZuschuss(mitarbeiter.getFixerArbeitgeberzuschuss());
            ersteVersorgungIPerson.getBAVDatenWeg1().setProzentualerArbeitgeberZuschussEntgeltumwandlung(mitarbeiter.getArbeitgeberzuschussInProzent());
            ersteVersorgungIPerson.getBAVDatenWeg1().setProzentAGZuschussArt(mitarbeiter.getProzentAGZuschussArt());
            ersteVersorgungIPerson.getBAVDatenWeg1().setWeitergabeAGSVErsparnis(mitarbeiter.isAGBeitragSVErsparnis());
            ersteVersorgungIPerson.getBAVDatenWeg1().setVLUmwidmung(mitarbeiter.getVLUmwidmung());

            // Three proposals are set before getBAVVorschlag is called with 1, 2 and 3 below; each
            // of the three switches fills one of them.
            ersteVersorgungIPerson.setAnzahlVorschlaege(3);
			
            // Each employee amount is treated as a yearly figure and divided by 12, so 2400
            // becomes 200. The Beitragsvorgabe decides whether gross conversion, net conversion or
            // product contribution receives it. Any other Beitragsvorgabe leaves all three amounts
            // of this proposal unset.
            switch (mitarbeiter.getBeitragsvorgabeV1()) {
                case Beitragsvorgabe.BRUTTO_UMWANDLUNG_MONATLICH:
                    ersteVersorgungIPerson.getBAVVorschlag(1).setBruttoumwandlung(mitarbeiter.getEntgeltumwandlungV1() / 12);
                    break;
                case Beitragsvorgabe.NETTO_BEITRAG_JAEHRLICH:
                    ersteVersorgungIPerson.getBAVVorschlag(1).setNettoumwandlung(mitarbeiter.getEntgeltumwandlungV1() / 12);
                    break;
                case Beitragsvorgabe.PRODUKTBEITRAG_NACH_FOERDERUNG_MONATLICH:
                    ersteVersorgungIPerson.getBAVVorschlag(1).setProduktbeitrag(mitarbeiter.getEntgeltumwandlungV1() / 12);
                    break;
            }
            // The second proposal uses the same mapping with the employee's V2 amount and V2
            // Beitragsvorgabe.
            switch (mitarbeiter.getBeitragsvorgabeV2()) {
                case Beitragsvorgabe.BRUTTO_UMWANDLUNG_MONATLICH:
                    ersteVersorgungIPerson.getBAVVorschlag(2).setBruttoumwandlung(mitarbeiter.getEntgeltumwandlungV2() / 12);
                    break;
                case Beitragsvorgabe.NETTO_BEITRAG_JAEHRLICH:
                    ersteVersorgungIPerson.getBAVVorschlag(2).setNettoumwandlung(mitarbeiter.getEntgeltumwandlungV2() / 12);
                    break;
                case Beitragsvorgabe.PRODUKTBEITRAG_NACH_FOERDERUNG_MONATLICH:
                    ersteVersorgungIPerson.getBAVVorschlag(2).setProduktbeitrag(mitarbeiter.getEntgeltumwandlungV2() / 12);
                    break;
            }
            // The third proposal uses the same mapping with the employee's V3 amount and V3
            // Beitragsvorgabe.
            switch (mitarbeiter.getBeitragsvorgabeV3()) {
                case Beitragsvorgabe.BRUTTO_UMWANDLUNG_MONATLICH:
                    ersteVersorgungIPerson.getBAVVorschlag(3).setBruttoumwandlung(mitarbeiter.getEntgeltumwandlungV3() / 12);
                    break;
                case Beitragsvorgabe.NETTO_BEITRAG_JAEHRLICH:
                    ersteVersorgungIPerson.getBAVVorschlag(3).setNettoumwandlung(mitarbeiter.getEntgeltumwandlungV3() / 12);
                    break;
                case Beitragsvorgabe.PRODUKTBEITRAG_NACH_FOERDERUNG_MONATLICH:
                    ersteVersorgungIPerson.getBAVVorschlag(3).setProduktbeitrag(mitarbeiter.getEntgeltumwandlungV3() / 12);
                    break;
            }

            // The Beitragsvorgabe is set on every proposal, even when its switch above matched no
            // case, so saveMitarbeiter can read a value from all three.
            ersteVersorgungIPerson.getBAVVorschlag(1).setBeitragsvorgabe(mitarbeiter.getBeitragsvorgabeV1());
            ersteVersorgungIPerson.getBAVVorschlag(2).setBeitragsvorgabe(mitarbeiter.getBeitragsvorgabeV2());
            ersteVersorgungIPerson.getBAVVorschlag(3).setBeitragsvorgabe(mitarbeiter.getBeitragsvorgabeV3());

            return kunde;
        }

        /// <summary>
        /// Erstellt eine <code>SzenarioInformation</code> für den <code>Kunden</code>.
        /// </summary>
        /// <param name="isDatenuebernahme">gibt an, ob es sich um ein übernommenes Szenario handelt (<code>true</code>), 
        /// oder ob es sich um ein initial zu erstellendes Szenario handelt (<code>false</code>)</param>
        /// <returns>die <code>SzenarioInformation</code></returns>
        private static SzenarioInformationen createSzenario(bool isDatenuebernahme) {
            // The scenario class comes from the BAVGR2 module, the same module createKunde sets as
            // the current program, so ladeSzenario creates that class.
            Common_Base.Application.ClassReference classreference = Common_Base.Config.ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("BAVGR2").getSzenarioKlasse();
            // On a takeover, the name includes the calculation date from the application context
            // in short date form. Otherwise a fixed name string is used.
            if (isDatenuebernahme) {
                return new SzenarioInformationen("Übertragung aus bAV-Kollektiv-Angebots-Rechner vom " + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString(), classreference);
            } else {
                return new SzenarioInformationen("-1IstEinGuterName", classreference);
            }
        }

        /// <summary>
        /// setzt die Mitarbeitergruppen
        /// </summary>
        /// <param name="value">die zu setzenden Mitarbeitergruppen</param>
        public void setMitarbeitergruppen(IListJN<Mitarbeitergruppe> value) {
            // Stores the given list reference itself, so later changes the caller makes to that
            // list show here. A null value makes findGroup throw.
            this.mitarbeitergruppen = value;
        }

        /// <summary>
        /// liefert die Mitarbeitergruppen
        /// </summary>
        /// <returns>die Mitarbeitergruppen</returns>
        public IListJN<Mitarbeitergruppe> getMitarbeitergruppen() {
            // Returns the stored list reference itself, not a copy, so callers can change the
            // groups in place.
            return mitarbeitergruppen;
        }

        /// <summary>
        /// sucht eine Mitarbeitergruppe anhand ihrer GUID
        /// </summary>
        /// <param name="guid">GUID der Mitarbeitergruppe, die gesucht wird</param>
        /// <returns>die entsprechende Mitarbeitergruppe oder <code>null</code></returns>
        public IMitarbeiterGruppe findGroup(String guid) {
            // Linear search that returns the first group whose GUID compares equal. If GUIDs are
            // duplicated, the earlier group wins. A null guid argument never matches, because
            // CompareTo sorts null before any string.
            foreach (IMitarbeiterGruppe mitarbeitergruppe in mitarbeitergruppen) {
                if (mitarbeitergruppe.getGuid().CompareTo(guid) == 0) {
                    return mitarbeitergruppe;
                }
            }
            return null;
        }

        /// <summary>
        /// findet einen Mitarbeiter anhand seiner GUID
        /// </summary>
        /// <param name="mitarbeitergruppe">die Mitarbeitergruppe mit den Mitarbeitern durchsucht werden</param>
        /// <param name="mitarbeiterId">GUID des Mitgliedes, das gesucht wird</param>
        /// <returns>den Mitarbeiter oder <code>null</code></returns>
        public Mitarbeiter findMitarbeiter(IMitarbeiterGruppe mitarbeitergruppe, String mitarbeiterId) {
            // A null group returns null right away, so a null result from findGroup can be passed
            // in without a check.
            if (mitarbeitergruppe != null) {
                // The foreach casts each entry to Mitarbeiter, so every member of the group must
                // be of that class.
                foreach (Mitarbeiter mitarbeiter in mitarbeitergruppe.getMitarbeiter()) {
                    // Equals compares case-sensitively, and the first match wins.
                    if (mitarbeiter.getGuid().Equals(mitarbeiterId)) {
                        return mitarbeiter;
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// speichert einen Mitarbeiter anhand des dem bAV-GR-Kunden zugrundeliegenden Szenarios mit Dienstbeginn
        /// </summary>
        /// <param name="mitArbeiter">der Mitarbeiter</param>
        /// <param name="dienstbeginn">Dienstbeginn des Mitarbeiters</param>
        /// <param name="kunde">Kunde</param>
        public void saveMitarbeiter(IMitarbeiter mitArbeiter, Kunde kunde, DateTimeJN dienstbeginn) {
            // Reverses createKunde: customer values are written onto the given employee, which is
            // changed in place and not returned.
            mitArbeiter.setName(kunde.getInteressent().getName());
            mitArbeiter.setVorname(kunde.getInteressent().getVorname());
            mitArbeiter.setGeburtsdatum(kunde.getInteressent().getGeburtsdatum());
            mitArbeiter.setAnrede(kunde.getInteressent().getAnrede());
            mitArbeiter.setBundesland(kunde.getBundesland());
            mitArbeiter.setLohnsteuerklasse(kunde.getInteressent().getLohnsteuerklasse());
            mitArbeiter.setFaktorF(kunde.getFaktorF());
            mitArbeiter.setBruttogehalt(kunde.getInteressent().getEinnahmen().getBruttogehalt().getBetragswert());
            mitArbeiter.setKirchensteuerpflichtig(kunde.getInteressent().isKirchensteuerpflichtig());

            // Wage data are read from the customer's interested person, the same object
            // createKunde filled.
            mitArbeiter.getLohndaten().setPflegezuschlag(kunde.getInteressent().getLohndaten().isPflegezuschlag());
            mitArbeiter.getLohndaten().setKinderfreibetrag(kunde.getInteressent().getLohndaten().getKinderfreibetrag());
            mitArbeiter.getLohndaten().setNettoAbBezuege(kunde.getInteressent().getLohndaten().getNettoAbBezuege());
            mitArbeiter.getLohndaten().setBruttoBezuege(kunde.getInteressent().getLohndaten().getBruttoBezuege());
            mitArbeiter.getLohndaten().setSteuerBruttoAnpassen(kunde.getInteressent().getLohndaten().isSteuerBruttoAnpassen());
            mitArbeiter.getLohndaten().setSteuerBrutto(kunde.getInteressent().getLohndaten().getSteuerBrutto());
            mitArbeiter.getLohndaten().setSVBruttoAnpassen(kunde.getInteressent().getLohndaten().isSVBruttoAnpassen());
            mitArbeiter.getLohndaten().setSVBrutto(kunde.getInteressent().getLohndaten().getSVBrutto());

            // The Versorgungssituation sits on the customer, not on the person, just as
            // createKunde set it.
            mitArbeiter.setVersorgungssituation(kunde.getVersorgungssituation());

            mitArbeiter.getLohndaten().setVLBeitragArbeitgeber(kunde.getInteressent().getLohndaten().getVLBeitragArbeitgeber());
            mitArbeiter.getLohndaten().setVLBeitragArbeitnehmer(kunde.getInteressent().getLohndaten().getVLBeitragArbeitnehmer());
            mitArbeiter.setFreibetrag(kunde.getInteressent().getLohnsteuerfreibetrag());
            mitArbeiter.setHinzurechnungsbetrag(kunde.getInteressent().getLohnsteuerhinzurechnungsbetrag());
            // The health insurance status, GKV extra contribution and PKV values come from the
            // person's social insurance data.
            mitArbeiter.setKrankenversicherung(kunde.getInteressent().getSozialversicherungsdaten().getStatusKrankenversicherung());
            mitArbeiter.setZusatzBeitragGKV(kunde.getInteressent().getSozialversicherungsdaten().getZusatzBeitragGKV());
            mitArbeiter.setBeitragPKV(kunde.getInteressent().getSozialversicherungsdaten().getBeitragKPVPrivatEingegeben());
            mitArbeiter.setAbzugsfaehigPKV(kunde.getInteressent().getSozialversicherungsdaten().getBeitragPrivateKrankenPflegeVersicherungAbsetzbar());

            // Same cast as in createKunde, so the customer must carry a BAVGRSzenario2, such as
            // one built by createKunde.
            BAVGRSzenario2 szenario = (BAVGRSzenario2)kunde.getSzenario();
            // The bAV settings are read from way 1 of the first Versorgung person, where
            // createKunde wrote them.
            mitArbeiter.setUmwandlungVL(szenario.getPersonBAVGRVI().getBAVDatenWeg1().isVLUmwandlung());
            mitArbeiter.setInvestitionErsparnisVL(szenario.getPersonBAVGRVI().getBAVDatenWeg1().isInvestitionErsparnisVL());
            mitArbeiter.setFixerArbeitgeberzuschuss(szenario.getPersonBAVGRVI().getBAVDatenWeg1().getFixerArbeitgeberZuschuss());
            mitArbeiter.setArbeitgeberzuschussInProzent(szenario.getPersonBAVGRVI().getBAVDatenWeg1().getProzentualerArbeitgeberZuschussEntgeltumwandlung());
            mitArbeiter.setProzentAGZuschussArt(szenario.getPersonBAVGRVI().getBAVDatenWeg1().getProzentAGZuschussArt());
            mitArbeiter.setAGBeitragSVErsparnis(szenario.getPersonBAVGRVI().getBAVDatenWeg1().isWeitergabeAGSVErsparnis());
            mitArbeiter.setVLUmwidmung(szenario.getPersonBAVGRVI().getBAVDatenWeg1().getVLUmwidmung());

            // Each proposal's Beitragsvorgabe is cast to the enum and written to the employee.
            // Below, it is cast again to choose which amount to copy.
            mitArbeiter.setBeitragsvorgabeV1((Beitragsvorgabe) szenario.getPersonBAVGRVI().getBAVVorschlag(1).getBeitragsvorgabe());
            mitArbeiter.setBeitragsvorgabeV2((Beitragsvorgabe) szenario.getPersonBAVGRVI().getBAVVorschlag(2).getBeitragsvorgabe());
            mitArbeiter.setBeitragsvorgabeV3((Beitragsvorgabe)szenario.getPersonBAVGRVI().getBAVVorschlag(3).getBeitragsvorgabe());

            // The chosen monthly amount is multiplied by 12 for the employee, so 200 becomes 2400,
            // which matches the division by 12 in createKunde. The net case reads getNettobeitrag.
            // A Beitragsvorgabe without a case leaves the employee's earlier V1 amount as it was.
            switch ((Beitragsvorgabe) szenario.getPersonBAVGRVI().getBAVVorschlag(1).getBeitragsvorgabe()) {
                case Beitragsvorgabe.BRUTTO_UMWANDLUNG_MONATLICH:
                    mitArbeiter.setEntgeltumwandlungV1(szenario.getPersonBAVGRVI().getBAVVorschlag(1).getBruttoumwandlung() * 12);
                    break;
                case Beitragsvorgabe.NETTO_BEITRAG_JAEHRLICH:
                    mitArbeiter.setEntgeltumwandlungV1(szenario.getPersonBAVGRVI().getBAVVorschlag(1).getNettobeitrag() * 12);
                    break;
                case Beitragsvorgabe.PRODUKTBEITRAG_NACH_FOERDERUNG_MONATLICH:
                    mitArbeiter.setEntgeltumwandlungV1(szenario.getPersonBAVGRVI().getBAVVorschlag(1).getProduktbeitrag() * 12);
                    break;
            }
            // The second proposal uses the same selection and multiplication, writing the
            // employee's V2 amount.
            switch ((Beitragsvorgabe) szenario.getPersonBAVGRVI().getBAVVorschlag(2).getBeitragsvorgabe()) {
                case Beitragsvorgabe.BRUTTO_UMWANDLUNG_MONATLICH:
                    mitArbeiter.setEntgeltumwandlungV2(szenario.getPersonBAVGRVI().getBAVVorschlag(2).getBruttoumwandlung() * 12);
                    break;
                case Beitragsvorgabe.NETTO_BEITRAG_JAEHRLICH:
                    mitArbeiter.setEntgeltumwandlungV2(szenario.getPersonBAVGRVI().getBAVVorschlag(2).getNettobeitrag() * 12);
                    break;
                case Beitragsvorgabe.PRODUKTBEITRAG_NACH_FOERDERUNG_MONATLICH:
                    mitArbeiter.setEntgeltumwandlungV2(szenario.getPersonBAVGRVI().getBAVVorschlag(2).getProduktbeitrag() * 12);
                    break;
            }
            // The third proposal uses the same selection and multiplication, writing the
            // employee's V3 amount.
            switch ((Beitragsvorgabe)szenario.getPersonBAVGRVI().getBAVVorschlag(3).getBeitragsvorgabe()) {
                case Beitragsvorgabe.BRUTTO_UMWANDLUNG_MONATLICH:
                    mitArbeiter.setEntgeltumwandlungV3(szenario.getPersonBAVGRVI().getBAVVorschlag(3).getBruttoumwandlung() * 12);
                    break;
                case Beitragsvorgabe.NETTO_BEITRAG_JAEHRLICH:
                    mitArbeiter.setEntgeltumwandlungV3(szenario.getPersonBAVGRVI().getBAVVorschlag(3).getNettobeitrag() * 12);
                    break;
                case Beitragsvorgabe.PRODUKTBEITRAG_NACH_FOERDERUNG_MONATLICH:
                    mitArbeiter.setEntgeltumwandlungV3(szenario.getPersonBAVGRVI().getBAVVorschlag(3).getProduktbeitrag() * 12);
                    break;
            }

            mitArbeiter.setAdresse(kunde.getAdresse());
            // Dienstbeginn is not held by the customer, so it comes from the caller.
            mitArbeiter.setDienstbeginn(dienstbeginn);
            mitArbeiter.setNationalitaet(kunde.getInteressent().getNationalitaet());
            // The retirement age is read from the customer's Grunddaten outputs for
            // VIPA.Versorgungsideal, not from the input values that createKunde set.
            mitArbeiter.setRentenbeginnalter(kunde.getGrunddatenOutputs().getRentenbeginnAlterVALBEREL(VIPA.Versorgungsideal));
        }

        /// <summary>
        /// Returns the last value passed to the setter, or null if it was never set.
        /// </summary>
        public String getCurrentFolderKampagneVorschlag() {
            return currentFolderKampagneVorschlag;
        }

        public void setCurrentFolderKampagneVorschlag(String value) {
            this.currentFolderKampagneVorschlag = value;
        }

        /// <summary>
        /// Returns the last value passed to the setter, or null if it was never set.
        /// </summary>
        public String getCurrentFolderUmsetzungAnalysen() {
            return currentFolderUmsetzungAnalysen;
        }

        public void setCurrentFolderUmsetzungAnalysen(String value) {
            this.currentFolderUmsetzungAnalysen = value;
        }


        /// <summary>
        /// Property form of the getter and setter pair. The getter casts to ListJN, so a list of
        /// another IListJN type stored through setMitarbeitergruppen makes it throw
        /// InvalidCastException, while a null list returns null.
        /// </summary>
        public ListJN<Mitarbeitergruppe> Mitarbeitergruppen {
            get {
                return (ListJN<Mitarbeitergruppe>)getMitarbeitergruppen();
            }
            set {
                setMitarbeitergruppen(value);
            }
        }

        /// <summary>
        /// deregistiert die Kunden-Events
        /// </summary>
        /// <param name="kundeMitBAVGRSzenario">der Kunde</param>
        public static void deregisterEvents(Kunde kundeMitBAVGRSzenario) {
            // Events are removed before the scenario is deinitialised. Then the scenario and its
            // information are cleared on the customer, so the customer no longer refers to them.
            kundeMitBAVGRSzenario.getSzenario().removeEvents();
            kundeMitBAVGRSzenario.getSzenario().deinitSzenario();
            kundeMitBAVGRSzenario.setSzenario(null);
            kundeMitBAVGRSzenario.setSzenarioInformationen(null);
            kundeMitBAVGRSzenario = null;
        }
    }
}
