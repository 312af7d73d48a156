/*
 * Models the statutory pension as a provision path whose yearly amount and start date are worked
 * out by a GRV calculation, while the user-entered known pension amounts are only stored. The
 * calculation result is cached in outputGRV and rebuilt by cleanUp when the dirty flag is set or
 * nothing is cached yet; getBruttorenteStartJahr and getRentenStartDatum both go through it. Name,
 * amount, increase and start date have empty setters, so they always come from the customer data
 * and the calculation. Without a customer, getters fall back to 0, age 67 or today plus 67 years.
 * The desired retirement age uses -1 for "not set" and is resolved against the customer's earliest
 * possible GRV entry age.
 */
using System;
using System.Linq;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using EvraRia.Util;
using ZaldeNor.GRV.Input;
using ZaldeNor.GRV.Output;
using Common_Core.Model.Adapter.GRV.Input;
using Common_Core.Model.Adapter.GRV;
using Common_Core.Model.Kundendaten;
using Common_Base_Calc.Types.Personendaten.Interfaces;

namespace Common_Core.Model.Personendaten.Versorgungssituation
{
    public class GesetzlicheRente : VersorgungswegBestand
    {
        private decimal bekannteGesetzlicheAltersrente;
        private decimal bekannteGesetzlicheRegelaltersrente;
        private decimal bekannteGesetzlicheRentenhoeheHalbwaisenrente;
        private decimal bekannteGesetzlicheRentenhoeheWitwenrente;
        private decimal bekannteGesetzlicheVolleErwerbsminderungsrente;
        private bool vorgabeAlterRentenbeginn;
        private VorgabeGesetzlicheRente vorgabeGesetzlicheRente;

        /// <summary>
        /// -1 means no desired age has been entered; getAlterGewuenschterRenteneintrittGRV then
        /// derives the age instead of using this field.
        /// </summary>
        private int alterGewuenschterRenteneintrittGRV = -1;

        /// <summary>
        /// Cached calculation result; it is null until the first cleanUp and is replaced whenever
        /// the object is dirty.
        /// </summary>
        private IOutputGRV outputGRV;

        public GesetzlicheRente()
            : base()
        { }

        public GesetzlicheRente(VersorgungswegType type)
            : base(type)
        { }

        /// <summary>
        /// Left empty on purpose so a written name is discarded; getBezeichnung always derives the
        /// text from the path type.
        /// </summary>
        public override void setBezeichnung(string value)
        { }

        public override String getBezeichnung()
        {
            return Common_Base.Enums.EnumTextPairProvider.getEnumTextPair(this.getVersorgungswegType()).getText();
        }

        /// <summary>
        /// Writes are discarded; the amount is always computed in getBruttorenteStartJahr.
        /// </summary>
        public override void setBruttorenteStartJahr(decimal value)
        { }

        public override decimal getBruttorenteStartJahr()
        {
            // Without a customer there is no input for the calculation, so 0 is returned and
            // cleanUp is not run.
            if (this.getKunde() != null)
            {
                // Refreshes outputGRV first so the yearly value below is read from a current
                // result; getRentenStartDatum runs cleanUp again, which does nothing once the
                // dirty flag is cleared.
                this.cleanUp();
                return ListHelper.getJahresWertBetragDatum(this.outputGRV.getGesetzlicheAltersrente(), this.getRentenStartDatum());
            }
            return 0;
        }

        public override void setRentensteigerung(decimal value)
        { }

        public override decimal getRentensteigerung()
        {
            if (this.getKunde() != null)
            {
                // Reads the increase rate from the social insurance data of the person picked by
                // getVipa, not from this object.
                return this.getKunde().getPerson(this.getVipa()).getSozialversicherungsdaten().getSteigerungGesetzlicheRente();
            }
            return 0;
        }

        public override DateTimeJN getRentenStartDatum()
        {
            // cleanUp runs before the customer check, so even without a customer outputGRV ends up
            // non-null.
            this.cleanUp();
            Kunde k = this.getKunde();

            if (k == null)
            {
                return DateTimeJN.today().addYears(67);
            }

            // The year comes from the calculated start year of the old-age pension, and month and
            // day come from the person's birth date.
            return DateTimeJN.newValidatedDateTime(this.outputGRV.getRentenbeginnjahrGesetzlicheAltersrente(), this.getKunde().getPerson(this.getVipa()).getGeburtsdatum().getMonth(), this.getKunde().getPerson(this.getVipa()).getGeburtsdatum().getDay());
        }

        public void setVorgabeGesetzlicheRente(VorgabeGesetzlicheRente value)
        {
            VorgabeGesetzlicheRente lastValue = this.vorgabeGesetzlicheRente;
            this.vorgabeGesetzlicheRente = value;

            // The flag only ever gets set here, never cleared, so a change left pending by an
            // earlier setter is not lost when the mode is set to its current value.
            this.setDirty(lastValue != this.vorgabeGesetzlicheRente || this.isDirty());

            /* wg. Satz "In diesem Fall ist z.B. für das Wahlrecht "frühzeitige Inanspruchnahme der GRV" für den Kunden das neue
- definierte Renteneintrittsalter wieder als ehemaliges früh möglichste Renteneintrittsalter: Kunde alt 63 J. 2 M. → gew. frühz. RE-Alter: vorher 62 J. 7 M. → nun 63 J. 2 M." */
            if (this.isDirty() && this.vorgabeGesetzlicheRente != VorgabeGesetzlicheRente.Rentenlaufzeit && this.getKunde() != null && (this.alterGewuenschterRenteneintrittGRV != -1) && this.alterGewuenschterRenteneintrittGRV < this.getKunde().getGrunddatenOutputs().getLebensOutput(this.getVipa()).getAlterFruehestMoeglicherRenteneintrittGRV())
            {
                // Raises a stored age that now lies below the earliest possible entry age to that
                // age; for example stored 62 with earliest 63 becomes 63. In Rentenlaufzeit mode
                // the stored age is left as it is.
                this.alterGewuenschterRenteneintrittGRV = this.getKunde().getGrunddatenOutputs().getLebensOutput(this.getVipa()).getAlterFruehestMoeglicherRenteneintrittGRV();
            }
            this.doDataChangedEvent(lastValue, this.vorgabeGesetzlicheRente);
            this.doDataChangedEvent(lastValue, this.vorgabeGesetzlicheRente);
        }

        public VorgabeGesetzlicheRente getVorgabeGesetzlicheRente()
        {
            // The getter can change state: if calculation is not allowed, a stored
            // GesetzlicheRentenberechnung is switched to Rentenlaufzeit, without marking the
            // object dirty or raising an event.
            if (!this.isBerechnungGRVAllowed() && this.vorgabeGesetzlicheRente == VorgabeGesetzlicheRente.GesetzlicheRentenberechnung)
            {
                this.vorgabeGesetzlicheRente = VorgabeGesetzlicheRente.Rentenlaufzeit;
            }
            return this.vorgabeGesetzlicheRente;
        }

        public void setBekannteGesetzlicheRegelaltersrente(decimal value)
        {
            decimal lastValue = this.bekannteGesetzlicheRegelaltersrente;
            this.bekannteGesetzlicheRegelaltersrente = value;
            this.doDataChangedEvent(lastValue, this.bekannteGesetzlicheRegelaltersrente);
            this.doDataChangedEvent(lastValue, this.bekannteGesetzlicheRegelaltersrente);
        }

        public decimal getBekannteGesetzlicheRegelaltersrente()
        {
            return this.bekannteGesetzlicheRegelaltersrente;
        }

        public void setAlterGewuenschterRenteneintrittGRV(int value)
        {
            int lastValue = this.alterGewuenschterRenteneintrittGRV;
            this.alterGewuenschterRenteneintrittGRV = value;
            this.doDataChangedEvent(lastValue, this.alterGewuenschterRenteneintrittGRV);
            this.doDataChangedEvent(lastValue, this.alterGewuenschterRenteneintrittGRV);
        }

        /**
         * 
         * @return Alter in Jahren
         */
        public int getAlterGewuenschterRenteneintrittGRV()
        {
            if (this.getKunde() == null)
            {
                return 67;
            }
            if (!this.isVorgabeAlterRentenbeginn())
            {
                return Math.Max(this.getKunde().getGrunddatenOutputs().getRentenbeginnAlter(this.getVipa()), this.getKunde().getGrunddatenOutputs().getLebensOutput(this.getVipa()).getAlterFruehestMoeglicherRenteneintrittGRV());
            }
            if (this.alterGewuenschterRenteneintrittGRV == -1)
            {
                return Math.Max(this.getKunde().getGrunddatenOutputs().getRentenbeginnAlter(this.getVipa()), this.getKunde().getGrunddatenOutputs().getLebensOutput(this.getVipa()).getAlterFruehestMoeglicherRenteneintrittGRV());
            }
            if (this.getVorgabeGesetzlicheRente() == VorgabeGesetzlicheRente.Rentenlaufzeit)
            {
                return this.alterGewuenschterRenteneintrittGRV;
            }
            return Math.Max(this.alterGewuenschterRenteneintrittGRV, this.getKunde().getGrunddatenOutputs().getLebensOutput(this.getVipa()).getAlterFruehestMoeglicherRenteneintrittGRV());
        }

        public void setBekannteGesetzlicheRentenhoeheHalbwaisenrente(decimal value)
        {
            decimal lastValue = this.bekannteGesetzlicheRentenhoeheHalbwaisenrente;
            this.bekannteGesetzlicheRentenhoeheHalbwaisenrente = value;
            this.doDataChangedEvent(lastValue, this.bekannteGesetzlicheRentenhoeheHalbwaisenrente);
            this.doDataChangedEvent(lastValue, this.bekannteGesetzlicheRentenhoeheHalbwaisenrente);
        }

        public decimal getBekannteGesetzlicheRentenhoeheHalbwaisenrente()
        {
            return this.bekannteGesetzlicheRentenhoeheHalbwaisenrente;
        }

        public void setBekannteGesetzlicheRentenhoeheWitwenrente(decimal value)
        {
            decimal lastValue = this.bekannteGesetzlicheRentenhoeheWitwenrente;
            this.bekannteGesetzlicheRentenhoeheWitwenrente = value;
            this.doDataChangedEvent(lastValue, this.bekannteGesetzlicheRentenhoeheWitwenrente);
            this.doDataChangedEvent(lastValue, this.bekannteGesetzlicheRentenhoeheWitwenrente);
        }

        public decimal getBekannteGesetzlicheRentenhoeheWitwenrente()
        {
            return this.bekannteGesetzlicheRentenhoeheWitwenrente;
        }

        public void setBekannteGesetzlicheVolleErwerbsminderungsrente(decimal value)
        {
            decimal lastValue = this.bekannteGesetzlicheVolleErwerbsminderungsrente;
            this.bekannteGesetzlicheVolleErwerbsminderungsrente = value;
            this.doDataChangedEvent(lastValue, this.bekannteGesetzlicheVolleErwerbsminderungsrente);
            this.doDataChangedEvent(lastValue, this.bekannteGesetzlicheVolleErwerbsminderungsrente);
        }

        public decimal getBekannteGesetzlicheVolleErwerbsminderungsrente()
        {
            return this.bekannteGesetzlicheVolleErwerbsminderungsrente;
        }

        public void setBekannteGesetzlicheAltersrente(decimal value)
        {
            decimal lastValue = this.bekannteGesetzlicheAltersrente;
            this.bekannteGesetzlicheAltersrente = value;
            this.doDataChangedEvent(lastValue, this.bekannteGesetzlicheAltersrente);
            this.doDataChangedEvent(lastValue, this.bekannteGesetzlicheAltersrente);
        }

        public decimal getBekannteGesetzlicheAltersrente()
        {
            return this.bekannteGesetzlicheAltersrente;
        }

        public void setVorgabeAlterRentenbeginn(bool value)
        {
            bool lastValue = this.vorgabeAlterRentenbeginn;
            this.vorgabeAlterRentenbeginn = value;

            // Turning the preset off resets the stored age to -1, so turning it on again starts
            // from the derived age rather than an old value.
            if (!this.vorgabeAlterRentenbeginn)
                this.alterGewuenschterRenteneintrittGRV = -1;

            this.doDataChangedEvent(lastValue, this.vorgabeAlterRentenbeginn);
            this.doDataChangedEvent(lastValue, this.vorgabeAlterRentenbeginn);
        }

        public bool isVorgabeAlterRentenbeginn()
        {
            return this.vorgabeAlterRentenbeginn;
        }

        /// <summary>
        /// True only when a customer exists, the person's occupation group is Beamt, Soldat or
        /// Polizist, and the mandatory provision is Keinerlei; a null occupation group or provision
        /// gives false.
        /// </summary>
        public bool isBerechnungGRVAllowed()
        {
            bool result = false;
            if (this.getKunde() != null)
            {
                IPerson p = this.getKunde().getPerson(this.getVipa());
                Berufsgruppe? berufsgruppe = p.getBerufsgruppe();
                if (berufsgruppe == Berufsgruppe.Beamt || berufsgruppe == Berufsgruppe.Soldat || berufsgruppe == Berufsgruppe.Polizist)
                {
                    Pflichtversorgung? pv = p.getPflichtversorgung();
                    if (pv == Pflichtversorgung.Keinerlei)
                    {
                        result = true;
                    }
                }
            }
            return result;
        }

        public override void setKunde(Kunde k)
        {
            base.setKunde(k);
        }

        /// <summary>
        /// Clears the dirty flag before recomputing and builds a new InputGRV and GRVService on
        /// each run. getVipa must have a value here, because .Value is read on it.
        /// </summary>
        protected override void cleanUp()
        {
            if (this.isDirty() || this.outputGRV == null)
            {
                this.setDirty(false);
                if (this.getKunde() != null)
                {
                    IInputGRV inputs = new InputGRV(this.getKunde(), this.getVipa().Value, this);
                    GRVService service = new GRVService(inputs);
                    this.outputGRV = service.getOutputGRV();
                }
                // If there is no customer, or the service returns null, an empty OutputGRV is used
                // so callers can always dereference outputGRV.
                if (this.outputGRV == null)
                {
                    this.outputGRV = new OutputGRV();
                }
            }
        }

        /// <summary>
        /// Assigns all fields directly and skips the single setters, so no per-field events fire
        /// and the age is not raised to the earliest age. The object is then marked dirty so the
        /// next read recomputes, and one data-changed event is raised.
        /// </summary>
        public void setValues(decimal bekannteGesetzlicheAltersrente1, decimal bekannteGesetzlicheVolleErwerbsminderungsrente1, decimal bekannteGesetzlicheRentenhoeheWitwenrente1, decimal bekannteGesetzlicheRentenhoeheHalbwaisenrente1, decimal bekannteGesetzlicheRegelaltersrente1, bool vorgabeAlterRentenbeginn1, VorgabeGesetzlicheRente vorgabeGesetzlicheRente1, int alterGewuenschterRenteneintrittGRV1)
        {
            this.bekannteGesetzlicheAltersrente = bekannteGesetzlicheAltersrente1;
            this.bekannteGesetzlicheVolleErwerbsminderungsrente = bekannteGesetzlicheVolleErwerbsminderungsrente1;
            this.bekannteGesetzlicheRentenhoeheWitwenrente = bekannteGesetzlicheRentenhoeheWitwenrente1;
            this.bekannteGesetzlicheRentenhoeheHalbwaisenrente = bekannteGesetzlicheRentenhoeheHalbwaisenrente1;
            this.bekannteGesetzlicheRegelaltersrente = bekannteGesetzlicheRegelaltersrente1;
            this.vorgabeAlterRentenbeginn = vorgabeAlterRentenbeginn1;
            this.vorgabeGesetzlicheRente = vorgabeGesetzlicheRente1;
            this.alterGewuenschterRenteneintrittGRV = alterGewuenschterRenteneintrittGRV1;

            this.setDirty(true);
            this.doDataChangedEvent();
        }

        #region Properties

        /// <summary>
        /// As with the other derived properties in this region, the setter does nothing; the getter
        /// delegates to the computed get method.
        /// </summary>
        public override string Bezeichnung
        {
            get
            {
                return this.getBezeichnung();
            }

            set
            {

            }
        }

        public override decimal BruttorenteStartJahr
        {
            get
            {
                return this.getBruttorenteStartJahr();
            }

            set
            {

            }
        }

        public override decimal Rentensteigerung
        {
            get
            {
                return this.getRentensteigerung();
            }

            set
            {

            }
        }

        public override DateTimeJN RentenStartDatum
        {
            get
            {
                return this.getRentenStartDatum();
            }

            set
            {

            }
        }

        /// <summary>
        /// Reading this property can switch a stored GesetzlicheRentenberechnung to Rentenlaufzeit,
        /// as getVorgabeGesetzlicheRente does.
        /// </summary>
        public VorgabeGesetzlicheRente VorgabeGesetzlicheRente
        {
            get
            {
                return this.getVorgabeGesetzlicheRente();
            }
            set
            {
                this.setVorgabeGesetzlicheRente(value);
            }

        }

        public decimal BekannteGesetzlicheRegelaltersrente
        {
            get
            {
                return this.getBekannteGesetzlicheRegelaltersrente();
            }
            set
            {
                this.setBekannteGesetzlicheRegelaltersrente(value);
            }
        }

        /// <summary>
        /// Reading gives the resolved age, not the raw field, so a value just written may read back
        /// different, for example raised to the earliest entry age.
        /// </summary>
        public int AlterGewuenschterRenteneintrittGRV
        {
            get
            {
                return this.getAlterGewuenschterRenteneintrittGRV();
            }

            set
            {
                this.setAlterGewuenschterRenteneintrittGRV(value);
            }
        }

        public decimal BekannteGesetzlicheRentenhoeheHalbwaisenrente
        {
            get
            {
                return this.getBekannteGesetzlicheRentenhoeheHalbwaisenrente();
            }
            set
            {
                this.setBekannteGesetzlicheRentenhoeheHalbwaisenrente(value);
            }
        }

        public decimal BekannteGesetzlicheRentenhoeheWitwenrente
        {
            get
            {
                return this.getBekannteGesetzlicheRentenhoeheWitwenrente();
            }
            set
            {
                this.setBekannteGesetzlicheRentenhoeheWitwenrente(value);
            }
        }

        public decimal BekannteGesetzlicheVolleErwerbsminderungsrente
        {
            get
            {
                return this.getBekannteGesetzlicheVolleErwerbsminderungsrente();
            }
            set
            {
                this.setBekannteGesetzlicheVolleErwerbsminderungsrente(value);
            }
        }

        public decimal BekannteGesetzlicheAltersrente
        {
            get
            {
                return this.getBekannteGesetzlicheAltersrente();
            }
            set
            {
                this.setBekannteGesetzlicheAltersrente(value);
            }
        }

        public bool VorgabeAlterRentenbeginn
        {
            get
            {
                return this.isVorgabeAlterRentenbeginn();
            }
            set
            {
                this.setVorgabeAlterRentenbeginn(value);
            }
        }

        #endregion Properties

    }
}
