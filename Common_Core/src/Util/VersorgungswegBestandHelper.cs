/*
 * Maps a VersorgungswegType to the settings a calculation needs for it, and tidies lists of
 * VersorgungswegBestand. Most methods are stateless switches: they classify a type (one-off
 * payment, payment mode, fund slot) or pick the Rententyp under which a value is read from the
 * Rentenprodukte or Kapitalprodukte parameters of a Berechnungsparameter. The term and cost
 * lookups share one type-to-Rententyp mapping, and the interest lookup repeats it with extra
 * cases, so a new type must be added to each switch. Only the two cleanup methods change their
 * input. getSummeBAVRentenBestand reads the entries of a Versorgungssituation and adds up monthly
 * pensions.
 */
using Common_Base.Types.Finance;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using System.Collections.Generic;
using log4net;

namespace Common_Core.Util
{

	public class VersorgungswegBestandHelper
	{
        /// <summary>
        /// Empties the caller's list in place; every entry is removed whatever its type.
        /// </summary>
        public static void cleanupVersorgungswege(IListJN<VersorgungswegBestand> versorgungswegListe)
        {
            versorgungswegListe.clear();
        }

        /// <summary>
        /// Removes in place every entry whose type is not in preserveTypes and keeps the rest in
        /// their order; an empty preserveTypes removes everything. After each removal the index
        /// steps back, because the next entry shifts into slot i; without that, the entry after
        /// each removed one would be skipped. Example: with types [A, B, C] and preserveTypes [C],
        /// i=0 removes A, i returns to 0 and removes B, then i=0 finds C and keeps it.
        /// </summary>
        public static void cleanupVersorgungswege(IListJN<VersorgungswegBestand> versorgungswegListe, IListJN<VersorgungswegType> preserveTypes) {
            for (int i = 0; i < versorgungswegListe.size(); i++) {
                VersorgungswegBestand versorgungswegBestand = versorgungswegListe.get(i);
                if (!preserveTypes.contains(versorgungswegBestand.getVersorgungswegType())) {
                    versorgungswegListe.remove(versorgungswegBestand);
                    i--;
                }
            }
        }

        /// <summary>
        /// True only for the four one-off payment types. getZahlungsweise and getAusgabeaufschlag
        /// single out the same four, so a new one-off type has to be added to all three switches.
        /// </summary>
        public static bool isEinmalbeitrag(VersorgungswegType type) {
            switch (type) {
                case VersorgungswegType.INVESTMENTFONDS_1_EINMALBEITRAG:
                case VersorgungswegType.INVESTMENTFONDS_2_EINMALBEITRAG:
                case VersorgungswegType.INVESTMENTFONDS_3_EINMALBEITRAG:
                case VersorgungswegType.PRIVATES_SPAREN_EINMAL:
                    return true;
                default:
                    return false;
            }
        }

        /// <summary>
        /// True for the eight listed types; every other type gives false.
        /// </summary>
        public static bool isSonderFallAnsparEndJahr(VersorgungswegType type) {
            switch (type) {
                case VersorgungswegType.FondsgebundeneLV:
                case VersorgungswegType.FondsgebundeneLV_EINMALBEITRAG:
                case VersorgungswegType.DYNAMIK_RECHNERICH:
                case VersorgungswegType.PPV_GUARANTEE:
                case VersorgungswegType.PRIVATES_SPAREN_MONATLICH:
                case VersorgungswegType.ABLV:
                case VersorgungswegType.ABLV_extra:
                case VersorgungswegType.RV_AUSZAHLUNGSPHASE:
                    return true;
                default:
                    return false;
            }
        }

        /// <summary>
        /// Returns the Kapitalentnahme slot for a fund type. The monthly and one-off variants of a
        /// fund share a slot, and PRIVATES_SPAREN_EINMAL shares slot 2. The default also returns
        /// Kapitalentnahme1, so the result cannot tell a non-fund type apart from fund 1.
        /// </summary>
        public static Rententyp getInvestmentweg(VersorgungswegType type) {
            switch (type) {
                case VersorgungswegType.INVESTMENTFONDS_1:
                case VersorgungswegType.INVESTMENTFONDS_1_EINMALBEITRAG:
                    return Rententyp.Kapitalentnahme1;
                case VersorgungswegType.INVESTMENTFONDS_2:
                case VersorgungswegType.INVESTMENTFONDS_2_EINMALBEITRAG:
                case VersorgungswegType.PRIVATES_SPAREN_EINMAL:
                    return Rententyp.Kapitalentnahme2;
                case VersorgungswegType.INVESTMENTFONDS_3:
                case VersorgungswegType.INVESTMENTFONDS_3_EINMALBEITRAG:
                    return Rententyp.Kapitalentnahme3;
                default:
                    return Rententyp.Kapitalentnahme1;
            }
        }

        /// <summary>
        /// One-off types and every unlisted type get zero. Only the three monthly fund types read a
        /// rate from the Kapitalprodukte parameters, each under its own Kapitalentnahme Rententyp.
        /// </summary>
        public static decimal getAusgabeaufschlag(VersorgungswegType type, Berechnungsparameter berechnungsparameter) {
            switch (type) {
                case VersorgungswegType.INVESTMENTFONDS_1_EINMALBEITRAG:
                case VersorgungswegType.INVESTMENTFONDS_2_EINMALBEITRAG:
                case VersorgungswegType.INVESTMENTFONDS_3_EINMALBEITRAG:
                case VersorgungswegType.PRIVATES_SPAREN_EINMAL:
                    return new decimal(0.0);
                case VersorgungswegType.INVESTMENTFONDS_1:
                    return berechnungsparameter.getKapitalprodukteParameter().getAusgabeaufschlagSatz(Rententyp.Kapitalentnahme1);
                case VersorgungswegType.INVESTMENTFONDS_2:
                    return berechnungsparameter.getKapitalprodukteParameter().getAusgabeaufschlagSatz(Rententyp.Kapitalentnahme2);
                case VersorgungswegType.INVESTMENTFONDS_3:
                    return berechnungsparameter.getKapitalprodukteParameter().getAusgabeaufschlagSatz(Rententyp.Kapitalentnahme3);
                default:
                    return new decimal(0.0);
            }
        }

        /// <summary>
        /// Returns einmalig for the four one-off types and monatlich for every other type,
        /// including non-fund ones.
        /// </summary>
        public static Zahlungsweise getZahlungsweise(VersorgungswegType type) {
            switch (type) {
                case VersorgungswegType.INVESTMENTFONDS_1_EINMALBEITRAG:
                case VersorgungswegType.INVESTMENTFONDS_2_EINMALBEITRAG:
                case VersorgungswegType.INVESTMENTFONDS_3_EINMALBEITRAG:
                case VersorgungswegType.PRIVATES_SPAREN_EINMAL:
                    return Zahlungsweise.einmalig;
                default:
                    return Zahlungsweise.monatlich;
            }
        }

        /// <summary>
        /// Adds getRenteProMonat(rentenbeginnJahr, jahr) over the entries in the situation's list
        /// that have a VIPA equal to vipa and one of the eight listed types. Entries without a VIPA
        /// never count, because HasValue must be true. Other types fall through the switch without
        /// adding, and no match gives 0. Example: two matching entries of 100 and 50 plus a
        /// RENTENVERSICHERUNG entry of 70 give 150.
        /// </summary>
        public static decimal getSummeBAVRentenBestand(Versorgungssituation versorgungssituation, VIPA vipa, int rentenbeginnJahr, int jahr) {
            decimal result = new decimal(0.0);
            foreach (VersorgungswegBestand versorgungsweg in versorgungssituation.getVersorgungswegListe()) {
                VIPA? vipaBestand = versorgungsweg.getVipa();
                VIPA vipaVergleich = vipa;
                if (vipaBestand.GetValueOrDefault() == vipaVergleich && vipaBestand.HasValue) {
                    switch (versorgungsweg.getVersorgungswegType()) {
                        case VersorgungswegType.PLUSVERSICHERUNG_RECHNERICH:
                        case VersorgungswegType.DYNAMIK_RECHNERICH:
                        case VersorgungswegType.PlusVersicherung:
                        case VersorgungswegType.PlusVersicherung_extra:
                        case VersorgungswegType.PPV_GLOBAL500:
                        case VersorgungswegType.PPV_RENDITEGARANT:
                        case VersorgungswegType.PPV_UNIPHOENIX:
                        case VersorgungswegType.PPV_UNLIMITED:
                            result += versorgungsweg.getRenteProMonat(rentenbeginnJahr, jahr);
                            break;
                    }
                }
            }
            return result;
        }   

        /// <summary>
        /// Reads the number of Verteiljahre for the variant, under the Rententyp that matches the
        /// type. DYNAMIK alone uses PPV_ohne_ی, and the DYNAMIK_RECHNERICH,
        /// PLUSVERSICHERUNG_RECHNERICH and two PlusVersicherung types share PPV_mit_ی. Each PPV
        /// product and RENTENVERSICHERUNG has its own Rententyp, and both FondsgebundeneLV types
        /// read the Kapitalprodukte parameters. Every other type gets a fixed 5 instead of a
        /// parameter value.
        /// </summary>
        public static int getAnzahlVerteiljahre(VersorgungswegType type, ProduktVariante produktVariante, Berechnungsparameter berechnungsparameter) {
            switch (type) {
                case VersorgungswegType.DYNAMIK:
                    return berechnungsparameter.getRentenprodukteParameter().getAnzahlVerteiljahre(produktVariante, Rententyp.PPV_ohne_ی);
                case VersorgungswegType.DYNAMIK_RECHNERICH:
                case VersorgungswegType.PLUSVERSICHERUNG_RECHNERICH:
                case VersorgungswegType.PlusVersicherung:
                case VersorgungswegType.PlusVersicherung_extra:
                    return berechnungsparameter.getRentenprodukteParameter().getAnzahlVerteiljahre(produktVariante, Rententyp.PPV_mit_ی);
                case VersorgungswegType.PPV_UNIPHOENIX:
                    return berechnungsparameter.getRentenprodukteParameter().getAnzahlVerteiljahre(produktVariante, Rententyp.PPV_UNIPHOENIX);
                case VersorgungswegType.PPV_RENDITEGARANT:
                    return berechnungsparameter.getRentenprodukteParameter().getAnzahlVerteiljahre(produktVariante, Rententyp.PPV_RENDITEGARANT);
                case VersorgungswegType.PPV_GLOBAL500:
                    return berechnungsparameter.getRentenprodukteParameter().getAnzahlVerteiljahre(produktVariante, Rententyp.PPV_GLOBAL500);
                case VersorgungswegType.PPV_UNLIMITED:
                    return berechnungsparameter.getRentenprodukteParameter().getAnzahlVerteiljahre(produktVariante, Rententyp.PPV_UNLIMITED);
                case VersorgungswegType.RENTENVERSICHERUNG:
                    return berechnungsparameter.getRentenprodukteParameter().getAnzahlVerteiljahre(produktVariante, Rententyp.Rentenversicherung);
                case VersorgungswegType.FondsgebundeneLV:
                case VersorgungswegType.FondsgebundeneLV_EINMALBEITRAG:
                    return berechnungsparameter.getKapitalprodukteParameter().getAnzahlVerteiljahre(produktVariante, Rententyp.FondsgebundeneLV);
                default:
                    return 5;
            }
        }

        /// <summary>
        /// Uses the same type-to-Rententyp mapping as getAnzahlVerteiljahre to read the
        /// Abschlusskosten rate. Types outside the mapping get zero rather than 5.
        /// </summary>
        public static decimal getAbschlusskostenSatz(VersorgungswegType type, ProduktVariante produktVariante, Berechnungsparameter berechnungsparameter) {
            switch (type) {
                case VersorgungswegType.DYNAMIK:
                    return berechnungsparameter.getRentenprodukteParameter().getAbschlusskostenSatz(produktVariante, Rententyp.PPV_ohne_ی);
                case VersorgungswegType.DYNAMIK_RECHNERICH:
                case VersorgungswegType.PLUSVERSICHERUNG_RECHNERICH:
                case VersorgungswegType.PlusVersicherung:
                case VersorgungswegType.PlusVersicherung_extra:
                    return berechnungsparameter.getRentenprodukteParameter().getAbschlusskostenSatz(produktVariante, Rententyp.PPV_mit_ی);
                case VersorgungswegType.PPV_UNIPHOENIX:
                    return berechnungsparameter.getRentenprodukteParameter().getAbschlusskostenSatz(produktVariante, Rententyp.PPV_UNIPHOENIX);
                case VersorgungswegType.PPV_RENDITEGARANT:
                    return berechnungsparameter.getRentenprodukteParameter().getAbschlusskostenSatz(produktVariante, Rententyp.PPV_RENDITEGARANT);
                case VersorgungswegType.PPV_GLOBAL500:
                    return berechnungsparameter.getRentenprodukteParameter().getAbschlusskostenSatz(produktVariante, Rententyp.PPV_GLOBAL500);
                case VersorgungswegType.PPV_UNLIMITED:
                    return berechnungsparameter.getRentenprodukteParameter().getAbschlusskostenSatz(produktVariante, Rententyp.PPV_UNLIMITED);
                case VersorgungswegType.RENTENVERSICHERUNG:
                    return berechnungsparameter.getRentenprodukteParameter().getAbschlusskostenSatz(produktVariante, Rententyp.Rentenversicherung);
                case VersorgungswegType.FondsgebundeneLV:
                case VersorgungswegType.FondsgebundeneLV_EINMALBEITRAG:
                    return berechnungsparameter.getKapitalprodukteParameter().getAbschlusskostenSatz(produktVariante, Rententyp.FondsgebundeneLV);
                default:
                    return new decimal(0.0);
            }
        }

        /// <summary>
        /// Uses the same mapping again for the Verwaltungskosten rate, with zero for every other
        /// type. These three switches must be kept in step when a type is added or moved.
        /// </summary>
        public static decimal getVerwaltungskostenSatz(VersorgungswegType type, ProduktVariante produktVariante, Berechnungsparameter berechnungsparameter) {
            switch (type) {
                case VersorgungswegType.DYNAMIK:
                    return berechnungsparameter.getRentenprodukteParameter().getVerwaltungskostenSatz(produktVariante, Rententyp.PPV_ohne_ی);
                case VersorgungswegType.DYNAMIK_RECHNERICH:
                case VersorgungswegType.PLUSVERSICHERUNG_RECHNERICH:
                case VersorgungswegType.PlusVersicherung:
                case VersorgungswegType.PlusVersicherung_extra:
                    return berechnungsparameter.getRentenprodukteParameter().getVerwaltungskostenSatz(produktVariante, Rententyp.PPV_mit_ی);
                case VersorgungswegType.PPV_UNIPHOENIX:
                    return berechnungsparameter.getRentenprodukteParameter().getVerwaltungskostenSatz(produktVariante, Rententyp.PPV_UNIPHOENIX);
                case VersorgungswegType.PPV_RENDITEGARANT:
                    return berechnungsparameter.getRentenprodukteParameter().getVerwaltungskostenSatz(produktVariante, Rententyp.PPV_RENDITEGARANT);
                case VersorgungswegType.PPV_GLOBAL500:
                    return berechnungsparameter.getRentenprodukteParameter().getVerwaltungskostenSatz(produktVariante, Rententyp.PPV_GLOBAL500);
                case VersorgungswegType.PPV_UNLIMITED:
                    return berechnungsparameter.getRentenprodukteParameter().getVerwaltungskostenSatz(produktVariante, Rententyp.PPV_UNLIMITED);
                case VersorgungswegType.RENTENVERSICHERUNG:
                    return berechnungsparameter.getRentenprodukteParameter().getVerwaltungskostenSatz(produktVariante, Rententyp.Rentenversicherung);
                case VersorgungswegType.FondsgebundeneLV:
                case VersorgungswegType.FondsgebundeneLV_EINMALBEITRAG:
                    return berechnungsparameter.getKapitalprodukteParameter().getVerwaltungskostenSatz(produktVariante, Rententyp.FondsgebundeneLV);
                default:
                    return new decimal(0.0);
            }
        }

        /// <summary>
        /// Picks the savings-phase return for the type. It follows the cost mapping and adds three
        /// cases. RV_AUFSCHUB reads the rate under Rententyp.Free. Fund types read the matching
        /// Investmentfonds Bruttorendite, for monthly and one-off variants alike.
        /// PRIVATES_SPAREN_EINMAL returns the caller's renditeSpareinlagen unchanged, so that
        /// argument matters for that type only. All other types give zero.
        /// </summary>
        public static decimal getZinsAnsparphase(VersorgungswegType type, ProduktVariante produktVariante, Berechnungsparameter berechnungsparameter, decimal renditeSpareinlagen) {
            switch (type) {
                case VersorgungswegType.DYNAMIK:
                    return berechnungsparameter.getRentenprodukteParameter().getRendite(produktVariante, Rententyp.PPV_ohne_ی);
                case VersorgungswegType.RV_AUFSCHUB:
                    return berechnungsparameter.getRentenprodukteParameter().getRendite(produktVariante, Rententyp.Free);
                case VersorgungswegType.DYNAMIK_RECHNERICH:
                case VersorgungswegType.PLUSVERSICHERUNG_RECHNERICH:
                case VersorgungswegType.PlusVersicherung:
                case VersorgungswegType.PlusVersicherung_extra:
                    return berechnungsparameter.getRentenprodukteParameter().getRendite(produktVariante, Rententyp.PPV_mit_ی);
                case VersorgungswegType.PPV_UNIPHOENIX:
                    return berechnungsparameter.getRentenprodukteParameter().getRendite(produktVariante, Rententyp.PPV_UNIPHOENIX);
                case VersorgungswegType.PPV_RENDITEGARANT:
                    return berechnungsparameter.getRentenprodukteParameter().getRendite(produktVariante, Rententyp.PPV_RENDITEGARANT);
                case VersorgungswegType.PPV_GLOBAL500:
                    return berechnungsparameter.getRentenprodukteParameter().getRendite(produktVariante, Rententyp.PPV_GLOBAL500);
                case VersorgungswegType.PPV_UNLIMITED:
                    return berechnungsparameter.getRentenprodukteParameter().getRendite(produktVariante, Rententyp.PPV_UNLIMITED);
                case VersorgungswegType.RENTENVERSICHERUNG:
                    return berechnungsparameter.getRentenprodukteParameter().getRendite(produktVariante, Rententyp.Rentenversicherung);
                case VersorgungswegType.FondsgebundeneLV:
                case VersorgungswegType.FondsgebundeneLV_EINMALBEITRAG:
                    {
                        // For FondsgebundeneLV only the Gut and Besser variants have a return,
                        // read from LV Produktvariante 1 and 2. Every guarantee variant and any
                        // other variant gives zero.
                        if (produktVariante == ProduktVariante.Gut) {
                            return berechnungsparameter.getKapitalprodukteParameter().getLVProduktvariante1().getBruttorendite();
                        }
                        else if (produktVariante == ProduktVariante.Besser) {
                            return berechnungsparameter.getKapitalprodukteParameter().getLVProduktvariante2().getBruttorendite();
                        }
                        else if (produktVariante == ProduktVariante.OptionaleBeitragsgarantie) {
                            return new decimal(0);
                        }
                        else if (produktVariante == ProduktVariante.Beitragsgarantie) {
                            return new decimal(0);
                        }
                        else if (produktVariante == ProduktVariante.BeitragsgarantieProzent80) {
                            return new decimal(0);
                        }
                        else if (produktVariante == ProduktVariante.BeitragsgarantieProzent100) {
                            return new decimal(0);
                        }
                        else {
                            // dieser Fall darf bei der FGLV technisch gesehen nicht eintreten, tut es aber laut
                            // der Rollierenden Planung trotzdem.
                            return new decimal(0);
                        }
                    }
                case VersorgungswegType.INVESTMENTFONDS_1:
                case VersorgungswegType.INVESTMENTFONDS_1_EINMALBEITRAG:
                    return berechnungsparameter.getKapitalprodukteParameter().getInvestmentfonds1().getBruttorendite();
                case VersorgungswegType.INVESTMENTFONDS_2:
                case VersorgungswegType.INVESTMENTFONDS_2_EINMALBEITRAG:
                    return berechnungsparameter.getKapitalprodukteParameter().getInvestmentfonds2().getBruttorendite();
                case VersorgungswegType.INVESTMENTFONDS_3:
                case VersorgungswegType.INVESTMENTFONDS_3_EINMALBEITRAG:
                    return berechnungsparameter.getKapitalprodukteParameter().getInvestmentfonds3().getBruttorendite();
                case VersorgungswegType.PRIVATES_SPAREN_EINMAL:
                    return renditeSpareinlagen;
                default:
                    return new decimal(0);
            }
        }
    }
}
