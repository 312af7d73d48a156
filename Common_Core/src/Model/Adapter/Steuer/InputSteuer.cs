/*
 * Collects the tax calculation input for a customer and a year. The constructors fill in whatever
 * the caller leaves out: the year from the application's calculation date, the pension-related
 * expenses from VorsorgeaufwendungenService, and the child-benefit children from the customer's
 * children. One InputSteuerPerson is built for VI, and one for PA only when the customer is
 * married. Kindergeld, Kirchensteuer, Kinderfreibetrag and Abgeltungsteuer start at zero and are
 * set afterwards through setters. The ZVE values start from the customer's tax data but can be
 * overridden.
 */
using Common_Base_Calc.Types.Personendaten.Interfaces;
using ZaldeNor.Steuer.Input;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using ZaldeNor.Steuer.Input.Kernparameter;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Types.Personendaten.Comparer;
using Common_Base.Config;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;

namespace Common_Core.Model.Adapter.Steuer
{
    public class InputSteuer : IInputSteuer
    {
        private readonly Kundendaten.Kunde kunde;

        private readonly int jahr;
        private readonly decimal ausserOrdentlich_VI;
        private readonly decimal ausserOrdentlich_PA;

        private decimal kindergeld;
        private IListJN<IKind> kindergeldberechigteKinder;

        private readonly decimal vorsorgeaufwendungen;
        private decimal kirchensteuer;
        private decimal kinderfreibetrag;

        /// <summary>
        /// Stays null for an unmarried customer, so getPersonPA and getPerson(PA) return null in
        /// that case.
        /// </summary>
        private readonly IInputSteuerPerson inputSteuerPersonVI;
        private readonly IInputSteuerPerson inputSteuerPersonPA;

        private decimal abgeltungsteuer;

        private bool zveBekannt;
        private decimal zveBekanntWert;

        /// <summary>
        /// The overloads without a year take it from the application context's calculation date.
        /// Overloads without an expense value pass null, so the amount is computed. An explicit
        /// decimal, including 0, is used as given.
        /// </summary>
        public InputSteuer(Kundendaten.Kunde kunde1)
            : this(kunde1, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), null, null, 0, 0)
        { }

        public InputSteuer(Kundendaten.Kunde kunde1, int year)
            : this(kunde1, year, null, null, 0, 0)
        { }

        public InputSteuer(Kundendaten.Kunde kunde1, decimal vorsorgeaufwendungen1)
            : this(kunde1, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), vorsorgeaufwendungen1, null, 0, 0)
        { }

        public InputSteuer(Kundendaten.Kunde kunde1, int year, decimal vorsorgeaufwendungen1)
            : this(kunde1, year, vorsorgeaufwendungen1, null, 0, 0)
        { }

        public InputSteuer(Kundendaten.Kunde kunde1, int year, decimal? vorsorgeaufwendungen1, IListJN<IKind> kindergeldberechigteKinder1)
            : this(kunde1, year, vorsorgeaufwendungen1, kindergeldberechigteKinder1, 0, 0)
        { }
        
        public InputSteuer(Kundendaten.Kunde kunde1, int year, decimal? vorsorgeaufwendungen1, IListJN<IKind> kindergeldberechigteKinder1, decimal ausserOrdentlich_VI1, decimal ausserOrdentlich_PA1)
        {
            this.kunde = kunde1;
            this.jahr = year;
            this.ausserOrdentlich_VI = ausserOrdentlich_VI1;
            this.ausserOrdentlich_PA = ausserOrdentlich_PA1;
            // Null means "not supplied": the expenses are then computed for this customer and
            // year, and the value is fixed for the lifetime of the object.
            if (!vorsorgeaufwendungen1.HasValue)
            {
                OutputVorsorgeaufwendungen vorsorge = VorsorgeaufwendungenService.getVorsorgeaufwendungen(kunde, year);
                this.vorsorgeaufwendungen = vorsorge.getVorsorgeaufwendungen();
            }
            else
            {
                this.vorsorgeaufwendungen = vorsorgeaufwendungen1.Value;
            }

            inputSteuerPersonVI = new InputSteuerPerson(kunde, VIPA.VI, year, ausserOrdentlich_VI);

            if (kunde.isVerheiratet())
            {
                inputSteuerPersonPA = new InputSteuerPerson(kunde, VIPA.PA, year, ausserOrdentlich_PA);
            }
            // A caller-supplied list is kept as the same reference. Otherwise the list is derived
            // from the customer's children for this year.
            if (kindergeldberechigteKinder1 != null)
            {
                this.kindergeldberechigteKinder = kindergeldberechigteKinder1;
            }
            else
            {
                this.ermittleKindergeldBerechtigteKinder();
            }

            // Both ZVE fields are initialised from the customer's general tax data. Later calls to
            // setZVEBekannt or setZVEBekanntWert replace them for this instance only.
            this.zveBekanntWert = kunde.getSteuerdatenAllgemein().getZuVersteuerndesEinkommenBekannteHoehe().getBetragswert();
            this.zveBekannt = kunde.getSteuerdatenAllgemein().isZuVersteuerndesEinkommenBekannt();
        }

        public bool isVerheiratet()
        {
            return this.kunde.isVerheiratet();
        }

        public void setKindergeld(decimal value)
        {
            this.kindergeld = value;
        }

        public decimal getKindergeld()
        {
            return this.kindergeld;
        }

        public decimal getVorsorgeaufwendungen()
        {
            return this.vorsorgeaufwendungen;
        }

        public void setKirchensteuer(decimal value)
        {
            this.kirchensteuer = value;
        }

        public decimal getKirchensteuer()
        {
            return this.kirchensteuer;
        }

        public void setKinderfreibetrag(decimal value)
        {
            this.kinderfreibetrag = value;
        }

        public decimal getKinderfreibetrag()
        {
            return kinderfreibetrag;
        }

        public int getJahr()
        {
            return this.jahr;
        }

        public IInputSteuerPerson getPersonVI()
        {
            return inputSteuerPersonVI;
        }

        public IInputSteuerPerson getPersonPA()
        {
            return inputSteuerPersonPA;
        }

        /// <summary>
        /// Any value other than VI falls through to PA, which is null for an unmarried customer.
        /// </summary>
        public IInputSteuerPerson getPerson(VIPA vipa)
        {
            if (vipa == VIPA.VI)
            {
                return getPersonVI();
            }
            else
            {
                return getPersonPA();
            }
        }

        public void setAbgeltungsteuer(decimal value)
        {
            this.abgeltungsteuer = value;
        }

        public decimal getAbgeltungsteuer()
        {
            return this.abgeltungsteuer;
        }

        public void setZVEBekannt(bool value)
        {
            this.zveBekannt = value;
        }

        public bool isZVEBekannt()
        {
            return this.zveBekannt;
        }

        public void setZVEBekanntWert(decimal value)
        {
            this.zveBekanntWert = value;
        }

        public decimal getZVEBekanntWert()
        {
            return this.zveBekanntWert;
        }

        public IListJN<IKind> getKindergeldberechigteKinder()
        {
            return this.kindergeldberechigteKinder;
        }

        /// <summary>
        /// Only adds the PA amount when the customer is married, which avoids calling into the null
        /// PA person.
        /// </summary>
        public decimal getEinkuenfteKapital()
        {
            if (kunde.isVerheiratet())
            {
                return (this.getPersonVI().getEinkuenfteKapital() + getPersonPA().getEinkuenfteKapital());
            }
            return getPersonVI().getEinkuenfteKapital();
        }
        
        public bool isKirchensteuerIstSonderausgabe()
        {
            return ConfigManager.getInstance().getApplicationSettings().getDefaultSettings().isKirchensteuerIstSonderausgabe();
        }

        /// <summary>
        /// Returns zero unless the application setting is enabled. Otherwise it returns the
        /// difference between the Grundfreibetrag computed with the scenario's inflation and the
        /// base Grundfreibetrag from the kernparameter of the start year.
        /// </summary>
        public decimal getErhoehungGrundfreibetrag()
        {
            if (ConfigManager.getInstance().getApplicationSettings().isUseErhoehungGrundfreibetrag())
            {
                int startjahr = jahr;
                // The start year is capped at the year VI's pension begins. For example, a jahr
                // three years after that begin year uses the begin year, while a jahr before it is
                // used unchanged.
                if (jahr > kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear())
                {
                    startjahr = kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear();
                }

                KernparameterSTUtil kernparameterSTUtil = new KernparameterSTUtil(startjahr);
                // The inflation value is converted from decimal to double for this call, and the
                // subtraction is done in decimal.
                return kernparameterSTUtil.getGrundfreibetrag((double)kunde.getSzenario().getRentenbedarf().getInflation()) - kernparameterSTUtil.getKernparameter().getGrundfreibetrag();
            }
            return 0;
        }

        /// <summary>
        /// Builds a new list of the children who are entitled to Kindergeld in jahr.
        /// </summary>
        private void ermittleKindergeldBerechtigteKinder()
        {
            // This sorts the customer's own child list in place, so the customer's order changes
            // as a side effect. The resulting list follows this ascending order.
            kunde.getKinder().sort(new KindComparer(SortDirection.Ascending));
            this.kindergeldberechigteKinder = new ListJN<IKind>();
            foreach (IKind kind in kunde.getKinder())
            {
                if (kind.isKindergeldberechtigt( jahr, 0))
                {
                    kindergeldberechigteKinder.add(kind);
                }
            }
        }
    }
}
