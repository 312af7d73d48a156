/*
 * Holds the input values for one calculation as plain get/set pairs: product variant and
 * contribution, guarantee period, retirement age and date, start of insurance, birth date, exact
 * age, annuity type, contribution dynamics, sex, net cost, part surrender and a set of BU
 * parameters. No setter validates or derives anything. Values that belong together, such as the
 * birth date and the exact age, are only as consistent as the caller makes them.
 */
using EvnoTo.Common;
using EvnoTo.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Util;
using EvnoTo.Service.Input;

namespace EvnoTo.Service.Input
{
    public class InputBAVLeistung:IInputBAVLeistung
    {
        public void setRentengarantiezeit(int value)
        {
            rentengarantiezeit = value;
        }

        public int getRentengarantiezeit()
        {
            return rentengarantiezeit;
        }

        public void setBeitragsBefreiungBU(bool value)
        {
            beitragsBefreiungBU = value;
        }

        public bool isBeitragsBefreiungBU()
        {
            return beitragsBefreiungBU;
        }

        public void setProduktVariante(ProduktVariante? value)
        {
            produktVariante = value;
        }

        public ProduktVariante? getProduktVariante()
        {
            return produktVariante;
        }

        /// <summary>
        /// The product contribution is stored in the field sparleistung, and getProduktbeitrag
        /// reads that same field, so both names refer to one value.
        /// </summary>
        public void setProduktbeitrag(decimal value)
        {
            sparleistung = value;
        }

        public decimal getProduktbeitrag()
        {
            return sparleistung;
        }

        public void setWertentwicklung(Wertentwicklung value)
        {
            wertentwicklung = value;
        }

        public Wertentwicklung getWertentwicklung()
        {
            return wertentwicklung;
        }

        public void setRentenbeginnalter(int value)
        {
            rentenbeginnalter = value;
        }

        public int getRentenbeginnalter()
        {
            return rentenbeginnalter;
        }

        public void setVersicherungsbeginn(DateTimeJN value)
        {
            versicherungsbeginn = value;
        }

        public DateTimeJN getVersicherungsbeginn()
        {
            return versicherungsbeginn;
        }

        public void setGeburtsdatum(DateTimeJN value)
        {
            geburtsdatum = value;
        }

        public DateTimeJN getGeburtsdatum()
        {
            return geburtsdatum;
        }

        /// <summary>
        /// Stored as given; it is not computed here from geburtsdatum or versicherungsbeginn.
        /// </summary>
        public void setAlterExakt(int value)
        {
            alterExakt = value;
        }

        public int getAlterExakt()
        {
            return alterExakt;
        }

        public void setRententyp(Rententyp value)
        {
            rententyp = value;
        }

        public Rententyp getRententyp()
        {
            return rententyp;
        }

        public void setBeitragsDynamik(decimal value)
        {
            beitragsDynamik = value;
        }

        public decimal getBeitragsDynamik()
        {
            return beitragsDynamik;
        }

        public void setGeschlecht(Geschlecht value)
        {
            geschlecht = value;
        }

        public Geschlecht getGeschlecht()
        {
            return geschlecht;
        }

        public void setRentenbeginnDatum(DateTimeJN value)
        {
            rentenbeginnDatum = value;
        }

        public DateTimeJN getRentenbeginnDatum()
        {
            return rentenbeginnDatum;
        }

        public void setNettoaufwand(decimal aufwand)
        {
            nettoaufwand = aufwand;
        }

        public decimal getNettoaufwand()
        {
            return nettoaufwand;
        }

        public void setPartsurrender(Partsurrender value)
        {
            partsurrender = value;
        }

        public Partsurrender getPartsurrender()
        {
            return partsurrender;
        }

        /// <summary>
        /// Keeps the reference passed in, so later changes made through that object show up here;
        /// ParametersBU_Mapper.MapParameter copies the values into another object instead. Until
        /// this is called, getParametersBU returns null.
        /// </summary>
        public void setParametersBU(IParametersBU paramBU)
        {
            parameterBU = paramBU;
        }

        public IParametersBU getParametersBU()
        {
            return parameterBU;
        }

        private bool beitragsBefreiungBU;

        /// <summary>
        /// Starts at 5, so a caller that never sets the guarantee period gets 5 rather than 0.
        /// </summary>
        private int rentengarantiezeit = 5;
        /// <summary>
        /// Nullable: null means no product variant has been chosen, which is also the starting
        /// state.
        /// </summary>
        private ProduktVariante? produktVariante;
        private decimal sparleistung;
        private Wertentwicklung wertentwicklung;
        private int rentenbeginnalter;
        private DateTimeJN versicherungsbeginn;
        private DateTimeJN geburtsdatum;
        private int alterExakt;
        private Rententyp rententyp;
        private decimal beitragsDynamik;
        private Geschlecht geschlecht;
        private DateTimeJN rentenbeginnDatum;
        private decimal nettoaufwand;
        private Partsurrender partsurrender;
        private IParametersBU parameterBU;
    }
}
