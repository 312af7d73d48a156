using System;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Model.Calc_Mapper;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection.Interfaces;
using Common_Base.Application;
using Common_Base.Config;
using EvraRia.Collection;
using EvraRia.Util;

namespace Tool_Core.BAVCheck.Model.SzenarioDaten
{
    /// <summary>
    /// Wird im BAVCheck, Option BAV + X verwendet.
    /// </summary>
    [Serializable]
    public class EmpfehlungBAV : EmpfehlungRente
    {
        /// <summary>
        /// Basisrentenmapper
        /// </summary>
        private readonly Calc_VersorgungswegBasisrente_Mapper basisrenteMapper;

        /// <summary>
        /// Der vorgegebene Nettobeitrag, auf den dann die Entgeltumwandlung gerechnet wird.
        /// </summary>
        private decimal nettobeitragVorgegeben = 1200;

        /// <summary>
        /// Konstruktor.
        /// </summary>
        public EmpfehlungBAV()
        {
            // Every company pension route starts out selected, so the recommendation covers all of
            // them unless this is changed later.
            this.getVersorgungsWegBAVDirektzusage().setSelektiert(true);
            this.getVersorgungsWegBAVPensionsfonds().setSelektiert(true);
            this.getVersorgungsWegBAVPensionskasse().setSelektiert(true);
            this.getVersorgungsWegBAVUnterstuetzungskasse().setSelektiert(true);

            // Unterstuetzungskasse is selected but not implemented, so it stays out of the lists
            // built from isUmsetzung() until something turns implementation on.
            this.getVersorgungsWegBAVUnterstuetzungskasse().setUmsetzung(false);

            this.getVersorgungsWegBasisrente().setUmsetzung(true);
            this.getVersorgungsWegRiester().setUmsetzung(true);
            this.getVersorgungswegKlassischeRente().setUmsetzung(true);
            this.getVersorgungsWegBetrieblicheAltersVorsorge().setUmsetzung(true);

            // Implementation flags are switched off before the routes are marked as chosen, so the
            // setIstAusgewaehlt calls below run with this flag false.
            this.setUmsetzungSetzen(false);
            this.getVersorgungsWegBetrieblicheAltersVorsorge().setIstAusgewaehlt(true);
            this.getVersorgungsWegBAVPensionskasse().setIstAusgewaehlt(true);
            this.getVersorgungsWegBAVPensionsfonds().setIstAusgewaehlt(true);
            this.getVersorgungsWegBAVUnterstuetzungskasse().setIstAusgewaehlt(true);
            this.getVersorgungsWegBAVDirektzusage().setIstAusgewaehlt(true);

            
            // The mapper type comes from the application settings and is created by reflection;
            // the cast fails at construction if the configured class is not a
            // Calc_VersorgungswegBasisrente_Mapper.
            Calc_VersorgungswegBasisrente_Mapper managed = (Calc_VersorgungswegBasisrente_Mapper)ClassReference.instantiate(ConfigManager.getInstance().getApplicationSettings().getClassCalcVersorgungswegBasisrenteMapper());
            
            this.basisrenteMapper = managed;
            
        }

        /// <summary>
        /// Der vorgegebene Nettobeitrag.
        /// </summary>
        /// <param name="value"></param>
        public void setNettobeitragVorgegeben(decimal value)
        {
            decimal oldValue = this.nettobeitragVorgegeben;
            this.nettobeitragVorgegeben = value;

            // Old and new value are passed on even when they are equal; the event itself decides
            // whether anything changed.
            this.doDataChangedEvent(oldValue, this.nettobeitragVorgegeben);
        }

        /// <summary>
        /// Gibt den Wert Nettobeitrag aus.
        /// </summary>
        /// <returns></returns>
        public decimal getNettobeitragVorgegeben()
        {
            return this.nettobeitragVorgegeben;
        }

        /// <summary>
        /// Basisrenten-Mapper
        /// </summary>
        /// <returns></returns>
        public Calc_VersorgungswegBasisrente_Mapper getBasisrenteMapper()
        {
            // The customer is attached on each access, because the mapper is created in
            // the constructor and has none at that point, and the customer may change.
            if (this.basisrenteMapper.getKunde() != this.getKunde())
            {
                this.basisrenteMapper.setKunde(this.getKunde());
            }
            return this.basisrenteMapper;
        }

        /// <summary>
        /// Gibt eine Rentenkollektion zurück, in der nur umgesetzte Rentenprodukte in einer Liste zurückgegeben werden.
        /// </summary>
        /// <returns></returns>
        public override IListJN<VersorgungswegRente> getUmgesetzteRentenprodukteAsList()
        {
            IListJN<VersorgungswegRente> allRentenLst = this.getRentenprodukteAsList();
            IListJN<VersorgungswegRente> groessteSparangebote = new ListJN<VersorgungswegRente>();

            foreach (VersorgungswegRente rente in allRentenLst)
            {
                if (!rente.isIgnore()
                    && rente.isUmsetzung())
                {
                    groessteSparangebote.add(rente);
                }
            }


            // Schreibe Rangfolge
            for (int j = 0; j < groessteSparangebote.size(); j++)
            {
                VersorgungswegRente rente = groessteSparangebote.get(j);
                rente.setRang(j + 1);
            }
            return groessteSparangebote;
        }

        /// <summary>
        /// Gibt eine Rentenkollektion zurück, in der nur umgesetzte Rentenprodukte für BAV in einer Liste zurückgegeben werden.
        /// </summary>
        /// <returns></returns>
        public IListJN<VersorgungswegRente> getUmgesetzteBAVRentenprodukteAsList()
        {
            IListJN<VersorgungswegRente> allRentenLst = this.getRentenprodukteAsList();
            IListJN<VersorgungswegRente> groessteSparangebote = new ListJN<VersorgungswegRente>();

            foreach (VersorgungswegRente rente in allRentenLst)
            {
                if (!rente.isIgnore()
                    && rente.isUmsetzung())
                {
                    // Only company pension routes and RisikoSchutz pass; every other type is
                    // skipped, and no ranks are written in this list.
                    switch (rente.getRententyp())
                    {
                        case Rententyp.BAV_dz:
                        case Rententyp.BAV_pf:
                        case Rententyp.BAV_pk:
                        case Rententyp.BAV_uk:
                        case Rententyp.RisikoSchutz:
                            groessteSparangebote.add(rente);
                            break;
                        default:
                            continue;
                    }
                }
            }

            return groessteSparangebote;
        }

        /// <summary>
        /// Prüft, ob umgesetzte private Rentenprodukte vorhanden sind.
        /// </summary>
        /// <returns></returns>
        public bool hatUmgesetztePrivateRentenprodukte()
        {
            IListJN<VersorgungswegRente> allRentenLst = this.getRentenprodukteAsList();

            // The result is true as soon as one implemented, non-ignored classic, Basisrente or
            // Riester route exists; the loop still visits every entry.
            bool ret = false;

            foreach (VersorgungswegRente rente in allRentenLst)
            {
                if (!rente.isIgnore()
                    && rente.isUmsetzung())
                {
                    switch (rente.getRententyp())
                    {
                        case Rententyp.KlassischeRente:
                        case Rententyp.Basisrente:
                        case Rententyp.Riester:
                            ret = true;
                            break;
                        default:
                            continue;
                    }
                }
            }

            return ret;
        }

        /// <summary>
        /// Berechnet die Sparrate aus dem vorgegebenen Nettobeitrag.
        /// </summary>
        /// <param name="weg"></param>
        /// <param name="vipa"></param>
        /// <returns></returns>
        public override decimal getNoetigeSparrate(VersorgungswegRente weg, VIPA vipa, decimal noetigeSparrate)
        {
            decimal ret;
            // The dirty flag is saved because switching to the OBVARA calculation and back would
            // otherwise leave the route marked as changed.
            bool restoreDirty = weg.isDirty();
            weg.setBerechnungViaOBVARA(true);

            switch (weg.getRententyp())
            {
                case Rententyp.BAV_pk:
                case Rententyp.BAV_pf:
                case Rententyp.BAV_dz:
                case Rententyp.BAV_uk:
                case Rententyp.RisikoSchutz:
                    // If the person does not qualify for company pension funding, the gross amount
                    // is 0, so the route gets no savings rate.
                    if (this.isBAVFoerderfaehig(vipa))
                    {
                        // The gross amount is worked out from the preset net contribution and
                        // rounded to 2 decimals; with the default of 1200 the result depends on
                        // the route's own conversion.
                        ret = MathUtilsJN.round(weg.getBruttoAusNettobeitrag(this.nettobeitragVorgegeben, vipa), 2);
                    }
                    else
                    {
                        ret = 0;
                    }
                    break;
                case Rententyp.KlassischeRente:
                    ret = MathUtilsJN.round(weg.getBruttoAusNettobeitrag(this.nettobeitragVorgegeben, vipa), 2);
                    break;
                default:
                    // Other route types take the net contribution as it is, for example 1200, with
                    // no gross conversion.
                    ret = this.nettobeitragVorgegeben;
                    break;
            }

            // OBVARA mode is reset and the dirty flag restored on every normal return path, so the
            // route leaves this call in its earlier state.
            weg.setBerechnungViaOBVARA(false);
            weg.setDirty(restoreDirty);

            return ret;
        }

        /// <summary>
        /// Teste, ob kunde BAV fähig
        /// </summary>
        /// <param name="vipa"></param>
        /// <returns></returns>
        private bool isBAVFoerderfaehig(VIPA vipa)
        {
            // VIPA.VP checks the prospect; any other value checks the spouse, so getEhegatte()
            // must not be null in that case.
            if (vipa == VIPA.VP)
            {
                return this.getKunde().getInteressent().isBAVfaehig();
            }
            else
            {
                return this.getKunde().getEhegatte().isBAVfaehig();
            }
        }

        /// <summary>
        /// Gibt den Rententyp des ausgewählten wegs für PK oder PF zurück
        /// </summary>
        /// <returns></returns>
        public override Rententyp getAusgewaehltenBAVWegDVPKPF()
        {
            // The answer is always Pensionsfonds, whatever routes are selected.
            return Rententyp.BAV_pf;
        }
                

        /// <summary>
        /// Der Nettobeitrag.
        /// </summary>
        public decimal NettobeitragVorgegeben
        {
            get { return getNettobeitragVorgegeben(); }
            set { setNettobeitragVorgegeben(value); }
        }
    }
}
