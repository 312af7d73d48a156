using System;
using EvnoTo.Model.Types.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten.Interfaces;

namespace EvnoTo.Service
{
    /// <summary>
    /// Has no fields, so one instance can serve any number of calls.
    /// </summary>
    public class ProduktlinienService
    {
        /// <summary>
        /// Sets the product variant, the default with-profits (FENTATIA) fund share and the clamped
        /// payment durations by product line and annuity type. With setDefaultFENTATIA false, the FENTATIA
        /// flag and share are left untouched. RENTENZAHLUNGSGARANTIE changes nothing on any line,
        /// and product lines not listed fall through without any change.
        /// </summary>
        public void setProduktlinie(Produktlinie produktlinie, IVersorgungswegRente versorgungswegRente, bool verheiratet, bool wechselvonProduktlinie34InProduktlinie34 = false, bool setDefaultFENTATIA = true)
        {
            // For these two annuity types the FENTATIA-present flag is reset on every product line,
            // before the line-specific defaults below.
            if ((versorgungswegRente.getRententyp() == Rententyp.RENTE_MIT_GARANTIEZEIT ||
                (versorgungswegRente.getRententyp() == Rententyp.GRUNDFAEHIGE_RENTE)))
            {
                if (setDefaultFENTATIA)
                {
                    versorgungswegRente.setFENTATIAFondsVorhandenOhneDataChange(false);
                }
            }

            // There is no default branch: any other product line leaves the object as it is after
            // the flag reset above.
            switch (produktlinie)
            {
                case Produktlinie.PRODUKTLINIE1:
                    // Any annuity type without a case here, on this line or the others, leaves the
                    // variant, the share and the durations unchanged.
                    switch (versorgungswegRente.getRententyp())
                    {
                        case Rententyp.RENTENZAHLUNGSGARANTIE:
                            break;
                        case Rententyp.GRUNDFAEHIGE_RENTE:
                            versorgungswegRente.setProduktVarianteOhneDataChange(ProduktVariante.NETTO_OHNE_BU);
							if (setDefaultFENTATIA)
							{
								// Default FENTATIA shares by line: 1 on lines 1 and 2, 0.5 on line 3
								// and 0 on line 4.
								versorgungswegRente.setAnteilFENTATIAFondsDefault(1m);
							}
                            if (versorgungswegRente.isBeitragsZahlungsdauerKuerzenVI())
                            {
                                int vi = versorgungswegRente.getBeitragsZahlungsdauerVI();
                                versorgungswegRente.setBeitragsZahlungsdauerVI(Math.Min(Math.Max(10, vi), 35));
                            }
                            break;
                        case Rententyp.RENTE_MIT_GARANTIEZEIT:
                        case Rententyp.RENTENGARANTIEZEIT_MIT_EINER_PERSON:
							versorgungswegRente.setProduktVarianteOhneDataChange(ProduktVariante.PROVISIONSGEFUEHRT_OHNE_BU);
							if (setDefaultFENTATIA)
							{
								versorgungswegRente.setAnteilFENTATIAFondsDefault(1m);
							}
                            if (versorgungswegRente.isBeitragsZahlungsdauerKuerzenVI())
                            {
                                int vi = versorgungswegRente.getBeitragsZahlungsdauerVI();
                                versorgungswegRente.setBeitragsZahlungsdauerVI(Math.Min(Math.Max(10, vi), 35));
                            }
                            break;
                        case Rententyp.RENTE_OHNE_GARANTIEN:
                            if (versorgungswegRente.isBeitragsZahlungsdauerKuerzenVI())
                            {
                                int vi = versorgungswegRente.getBeitragsZahlungsdauerVI();
                                versorgungswegRente.setBeitragsZahlungsdauerVI(Math.Min(Math.Max(10, vi), 35));
                            }
                            // The PA duration is clamped only for married customers whose object
                            // asks for shortening, and the VI clamp above does not depend on
                            // marital status. For example, with verheiratet false a PA duration of
                            // 40 stays 40.
                            if (verheiratet && versorgungswegRente.isBeitragsZahlungsdauerKuerzenPA())
                            {
                                int pa = versorgungswegRente.getBeitragsZahlungsdauerPA();
                                versorgungswegRente.setBeitragsZahlungsdauerPA(Math.Min(Math.Max(10, pa), 35));
                            }
                            versorgungswegRente.setProduktVarianteOhneDataChange(ProduktVariante.NETTO_OHNE_BU);
                            break;
                        // Handled exactly like RENTE_OHNE_GARANTIEN above: VI clamp, PA clamp when
                        // married, then NETTO_OHNE_BU.
                        case Rententyp.RENTE_MIT_GARANTIEZEIT_MIT_JNPS:
                            if (versorgungswegRente.isBeitragsZahlungsdauerKuerzenVI())
                            {
                                int vi = versorgungswegRente.getBeitragsZahlungsdauerVI();
                                versorgungswegRente.setBeitragsZahlungsdauerVI(Math.Min(Math.Max(10, vi), 35));
                            }
                            if (verheiratet && versorgungswegRente.isBeitragsZahlungsdauerKuerzenPA())
                            {
                                int pa = versorgungswegRente.getBeitragsZahlungsdauerPA();
                                versorgungswegRente.setBeitragsZahlungsdauerPA(Math.Min(Math.Max(10, pa), 35));
                            }
                            versorgungswegRente.setProduktVarianteOhneDataChange(ProduktVariante.NETTO_OHNE_BU);
                            break;
                        // The same three steps again, for the two-person JNPS type.
                        case Rententyp.RENTENGARANTIEZEIT_MIT_ZWEI_PERSONEN_MIT_JNPS:
                            if (versorgungswegRente.isBeitragsZahlungsdauerKuerzenVI())
                            {
                                int vi = versorgungswegRente.getBeitragsZahlungsdauerVI();
                                versorgungswegRente.setBeitragsZahlungsdauerVI(Math.Min(Math.Max(10, vi), 35));
                            }
                            if (verheiratet && versorgungswegRente.isBeitragsZahlungsdauerKuerzenPA())
                            {
                                int pa = versorgungswegRente.getBeitragsZahlungsdauerPA();
                                versorgungswegRente.setBeitragsZahlungsdauerPA(Math.Min(Math.Max(10, pa), 35));
                            }
                            versorgungswegRente.setProduktVarianteOhneDataChange(ProduktVariante.NETTO_OHNE_BU);
                            break;
                    }
                    break;
                case Produktlinie.PRODUKTLINIE2:
                    switch (versorgungswegRente.getRententyp())
                    {
                        case Rententyp.RENTENZAHLUNGSGARANTIE:
                            break;
                        case Rententyp.GRUNDFAEHIGE_RENTE:
                            versorgungswegRente.setProduktVarianteOhneDataChange(ProduktVariante.NETTO_MIT_BU);
                            if (setDefaultFENTATIA)
                            {
                                versorgungswegRente.setAnteilFENTATIAFondsDefault(1m);
                            }
                            break;
                        case Rententyp.RENTE_MIT_GARANTIEZEIT:
                        case Rententyp.RENTENGARANTIEZEIT_MIT_EINER_PERSON:
                            ProduktVariante? pv = ProduktVariante.NETTO_OHNE_BU;
                            if (wechselvonProduktlinie34InProduktlinie34)
                            {
                                pv = versorgungswegRente.getProduktVariante();
                                // For a nullable enum, pv != value is already true when pv is
                                // null, so the HasValue test adds no further case.
                                if (pv != ProduktVariante.NETTO_OHNE_BU || !pv.HasValue)
                                {
                                    if (pv != ProduktVariante.NETTO_OHNE_BU || !pv.HasValue)
                                    {
                                        pv = ProduktVariante.NETTO_OHNE_BU;
                                    }
                                }
                            }
                            // pv is never null here, because null is replaced above, so the setter
                            // always receives a value.
                            versorgungswegRente.setProduktVarianteOhneDataChange(pv);
                            if (setDefaultFENTATIA)
                            {
                                versorgungswegRente.setAnteilFENTATIAFondsDefault(1m);
                            }
                            break;
                        case Rententyp.RENTE_OHNE_GARANTIEN:
                            // On lines 2 to 4, annuities without guarantees and the JNPS types get
                            // NETTO_MIT_BU, with no FENTATIA default and no duration clamping.
                            versorgungswegRente.setProduktVarianteOhneDataChange(ProduktVariante.NETTO_MIT_BU);
                            break;
                        case Rententyp.RENTE_MIT_GARANTIEZEIT_MIT_JNPS:
                            versorgungswegRente.setProduktVarianteOhneDataChange(ProduktVariante.NETTO_MIT_BU);
                            break;
                        case Rententyp.RENTENGARANTIEZEIT_MIT_ZWEI_PERSONEN_MIT_JNPS:
                            versorgungswegRente.setProduktVarianteOhneDataChange(ProduktVariante.NETTO_MIT_BU);
                            break;
                    }
                    break;
                case Produktlinie.PRODUKTLINIE3:
                    switch (versorgungswegRente.getRententyp())
                    {
                        case Rententyp.RENTENZAHLUNGSGARANTIE:
                            break;
                        case Rententyp.GRUNDFAEHIGE_RENTE:
                            versorgungswegRente.setProduktVarianteOhneDataChange(ProduktVariante.NETTO_MIT_BU);
                            if (setDefaultFENTATIA)
                            {
                                versorgungswegRente.setAnteilFENTATIAFondsDefault(0.5m);
                            }
                            break;
                        case Rententyp.RENTE_MIT_GARANTIEZEIT:
                        case Rententyp.RENTENGARANTIEZEIT_MIT_EINER_PERSON:
                            ProduktVariante? pv = ProduktVariante.NETTO_OHNE_BU;
                            if (wechselvonProduktlinie34InProduktlinie34)
                            {
                                pv = versorgungswegRente.getProduktVariante();
                                if ( pv != ProduktVariante.NETTO_OHNE_BU || !pv.HasValue)
                                {
                                    if (pv != ProduktVariante.NETTO_MIT_BAV || !pv.HasValue)
                                    {
                                        pv = ProduktVariante.NETTO_OHNE_BU;
                                    }
                                }
                            }
                            versorgungswegRente.setProduktVarianteOhneDataChange(pv);
                            if (setDefaultFENTATIA)
                            {
                                versorgungswegRente.setAnteilFENTATIAFondsDefault(0.5m);
                                // With indexed contributions, the 0.5 share set just before is
                                // replaced by 0 when the variant is not NETTO_OHNE_BU. After the
                                // checks above, that happens only when the switch flag kept
                                // NETTO_MIT_BAV. Example: flag set, current variant NETTO_MIT_BAV
                                // and INDEXIERUNG give a share of 0; with NETTO_OHNE_BU the share
                                // stays 0.5.
                                if (versorgungswegRente.getBeitragsvariante() == Beitragsvariante.INDEXIERUNG)
                                {
                                    if (pv != ProduktVariante.NETTO_OHNE_BU)
                                    {
                                        versorgungswegRente.setAnteilFENTATIAFondsDefault(0m);
                                    }
                                }
                            }
                            break;
                        case Rententyp.RENTE_OHNE_GARANTIEN:
                            versorgungswegRente.setProduktVarianteOhneDataChange(ProduktVariante.NETTO_MIT_BU);
                            break;
                        case Rententyp.RENTE_MIT_GARANTIEZEIT_MIT_JNPS:
                            versorgungswegRente.setProduktVarianteOhneDataChange(ProduktVariante.NETTO_MIT_BU);
                            break;
                        case Rententyp.RENTENGARANTIEZEIT_MIT_ZWEI_PERSONEN_MIT_JNPS:
                            versorgungswegRente.setProduktVarianteOhneDataChange(ProduktVariante.NETTO_MIT_BU);
                            break;
                    }
                    break;
                case Produktlinie.PRODUKTLINIE4:
                    switch (versorgungswegRente.getRententyp())
                    {
                        case Rententyp.RENTENZAHLUNGSGARANTIE:
                            break;
                        case Rententyp.GRUNDFAEHIGE_RENTE:
                            versorgungswegRente.setProduktVarianteOhneDataChange(ProduktVariante.NETTO_MIT_BU);
                            if (setDefaultFENTATIA)
                            {
                                versorgungswegRente.setAnteilFENTATIAFondsDefault(0m);
                            }
                            break;
                        case Rententyp.RENTE_MIT_GARANTIEZEIT:
                        case Rententyp.RENTENGARANTIEZEIT_MIT_EINER_PERSON:
                            ProduktVariante? pv = ProduktVariante.NETTO_OHNE_BU;
                            if (wechselvonProduktlinie34InProduktlinie34)
                            {
                                pv = versorgungswegRente.getProduktVariante();
                                if (pv != ProduktVariante.NETTO_OHNE_BU || !pv.HasValue)
                                {
                                    if (pv != ProduktVariante.NETTO_MIT_BAV || !pv.HasValue)
                                    {
                                        pv = ProduktVariante.NETTO_OHNE_BU;
                                    }
                                }
                            }
                            versorgungswegRente.setProduktVarianteOhneDataChange(pv);
                            if (setDefaultFENTATIA)
                            {
                                versorgungswegRente.setAnteilFENTATIAFondsDefault(0m);

                                if (versorgungswegRente.getBeitragsvariante() == Beitragsvariante.INDEXIERUNG)
                                {
                                    if (pv != ProduktVariante.NETTO_OHNE_BU)
                                    {
                                        versorgungswegRente.setAnteilFENTATIAFondsDefault(0m);
                                    }
                                }
                            }
                            break;
                        case Rententyp.RENTE_OHNE_GARANTIEN:
                            versorgungswegRente.setProduktVarianteOhneDataChange(ProduktVariante.NETTO_MIT_BU);
                            break;
                        case Rententyp.RENTE_MIT_GARANTIEZEIT_MIT_JNPS:
                            versorgungswegRente.setProduktVarianteOhneDataChange(ProduktVariante.NETTO_MIT_BU);
                            break;
                        case Rententyp.RENTENGARANTIEZEIT_MIT_ZWEI_PERSONEN_MIT_JNPS:
                            versorgungswegRente.setProduktVarianteOhneDataChange(ProduktVariante.NETTO_MIT_BU);
                            break;
                    }
                    break;
            }
        }
    }
}
