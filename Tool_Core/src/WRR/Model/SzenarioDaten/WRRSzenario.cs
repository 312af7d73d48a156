/*
 * Turns one home-financing calculation into the yearly rows and totals that screens and reports
 * show for three contract types. Each row builder loops over a year range taken from the
 * versorgungsWeg and looks up that year's value in several yearly series with
 * ListHelper.getJahresWertBetragDatum, putting zero in columns that a contract type does not have.
 * The totals builders copy summed values the same way, and the text helpers build labels for
 * purchase times and section titles. addEvents and removeEvents route change notifications from
 * the shared settings and from the versorgungsWeg to the base handler. initKunde passes the base
 * customer on to the versorgungsWeg.
 */
using System;
using Common_Base_Calc.Types.Enums;
using Common_Base.Types.Finance;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Model.Einstellungen;
using Common_Base_Calc.Util;
using Common_Base.Delegates;
using Tool_Core.WRR.Types;
using System.Xml.Serialization;


namespace Tool_Core.WRR.Model.SzenarioDaten
{
    /// <summary>
    /// Scenario for home financing with subsidised savings; all yearly rows and totals are read
    /// from the one VersorgungsWegWohnRiester held here.
    /// </summary>
    [Serializable]
    public class WRRSzenario : Szenario
    {
        /// <summary>
        /// The setter and the property can both replace this instance, and neither re-registers
        /// events or hands over the customer. addEvents and removeEvents work on whichever instance
        /// the getter returns when they run, so an instance swapped in between those two calls
        /// keeps no handler, while the earlier one keeps its handler.
        /// </summary>
        private VersorgungsWegWohnRiester versorgungsWegWohnRiester;
        /// <summary>
        /// Nullable, so null stands for a value that has not been set yet. Nothing in this class
        /// reads it apart from the getter and the property.
        /// </summary>
        private bool? erwerbssicherheit;

        public WRRSzenario()
            : base()
        {
            // Runs before the versorgungsWeg exists, so the base defaults cannot depend on it.
            base.setDefaultsSzenarioVI();
            // This class gives the new instance a customer only in initKunde, so values computed
            // before that call have no customer from here.
            versorgungsWegWohnRiester = new VersorgungsWegWohnRiester();
        }

        public override void removeEvents()
        {
            // Must deregister exactly the handlers addEvents registers, or a removed scenario
            // keeps reacting to shared settings changes.
            base.removeEvents();
            AllgemeingueltigeEinstellungen.deregisterDataChangedEvent(base.doDataChangedEvent);
            // This goes through the getter, so it deregisters from the current instance and not
            // from one that was replaced since addEvents ran.
            this.getVersorgungsWegWohnRiester().deregisterDataChangedEvent(base.doDataChangedEvent);
        }

        public override void addEvents()
        {
            base.addEvents();
            // Settings and the versorgungsWeg both report changes through the base handler, so an
            // edit in either marks the scenario as changed.
            AllgemeingueltigeEinstellungen.registerDataChangedEvent(base.doDataChangedEvent);
            this.getVersorgungsWegWohnRiester().registerDataChangedEvent(base.doDataChangedEvent);
        }

        public override void initKunde()
        {
            // The base customer is set up first and then handed on, so the versorgungsWeg always
            // computes with the current customer.
            base.initKunde();
            // After a later setVersorgungsWegWohnRiester, the new instance gets the customer only
            // when initKunde runs again.
            versorgungsWegWohnRiester.setKunde(base.getKunde());
        }


        public void setVersorgungsWegWohnRiester(VersorgungsWegWohnRiester value)
        {
            // This only stores the reference. Event wiring and the customer are not moved to the
            // new instance.
            versorgungsWegWohnRiester = value;
        }


        public VersorgungsWegWohnRiester getVersorgungsWegWohnRiester()
        {
            return versorgungsWegWohnRiester;
        }

        public void setErwerbssicherheit(bool? value)
        {
            this.erwerbssicherheit = value;
        }

        public bool? getErwerbssicherheit()
        {
            return erwerbssicherheit;
        }

        /// <summary>
        /// Builds the label for a purchase time, for example "3 - 5 Jahren" from the lowest and
        /// highest saving duration for that choice.
        /// </summary>
        public String getTextForKaufzeit(KaufzeitEnum kaufzeit)
        {
            // SOFORT keeps this default, and only the other choices are replaced by a range or the
            // prompt.
            String kaufzeitText = "sofort";
            if (kaufzeit != KaufzeitEnum.SOFORT)
            {
                // For EMPTY both duration lookups still run with EMPTY before the text is
                // overwritten, so they must not fail on that value. The numbers are joined as
                // plain text, so lowest 3 and highest 5 give "3 - 5 Jahren".
                kaufzeitText = getVersorgungsWegWohnRiester().getAnsparDauer_NiedrigsterWert(kaufzeit) + " - " + getVersorgungsWegWohnRiester().getAnsparDauer_HoechsterWert(kaufzeit) + " Jahren";
            }
            // Checked after the range text so that EMPTY always ends up with the prompt text
            // instead of a range.
            if (kaufzeit == KaufzeitEnum.EMPTY)
            {
                kaufzeitText = "-bitte wählen-";
            }
            return kaufzeitText;
        }

        /// <summary>
        /// Returns one entry per list element in the same order; an empty list gives an empty
        /// array.
        /// </summary>
        public KaufzeitType[] getKaufzeitArray(IListJN<KaufzeitEnum> list)
        {
            // The array is sized once from list.size(), so a list of three purchase times gives
            // three slots and a null list fails here.
            KaufzeitType[] kaufzeitTypeArray = new KaufzeitType[list.size()];
            for (int i = 0; i < list.size(); i++)
            {
                kaufzeitTypeArray[i] = new KaufzeitType();
                // Text and value come from the same element i, so each entry's label always
                // matches its own enum value.
                kaufzeitTypeArray[i].setText(getTextForKaufzeit(list.get(i)));
                kaufzeitTypeArray[i].setValue(list.get(i));
            }
            return kaufzeitTypeArray;
        }

        /// <summary>
        /// One row per year from the saving start year to the saving end year, both included; if
        /// the end year is before the start year the list is empty.
        /// </summary>
        public IListJN<AnsparphaseWohnRiester> getAnsparphaseWohnRiester(WohnRiesterVertragsart wohnRiesterVertragsart)
        {
            // The list is created before the switch, so an unhandled contract type returns an
            // empty list rather than null.
            IListJN<AnsparphaseWohnRiester> result = new ListJN<AnsparphaseWohnRiester>();
            switch (wohnRiesterVertragsart)
            {
                // Without the subsidy only savings and capital value are filled; subsidy, tax
                // saving, net contribution, grants and own contribution stay 0.
                case WohnRiesterVertragsart.OhneRiester:
                    // Both bounds are read through the getter on each pass, and the end year is
                    // inclusive. A start of 2020 and an end of 2024 give five rows, for 2020
                    // through 2024.
                    for (int j = getVersorgungsWegWohnRiester().getAnsparStartJahr().getYear(); j <= getVersorgungsWegWohnRiester().getAnsparEndJahr().getYear(); j++)
                    {
                        // The arguments are positional: year, savings, maximum subsidisable
                        // savings, tax saving, net contribution, capital value, grants, own
                        // contribution. Any change to the constructor order has to be made in all
                        // three cases.
                        AnsparphaseWohnRiester ansparphaseWohnRiester = new AnsparphaseWohnRiester(j, ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getSparleistungAnsparphaseAlleJahre_BausparvertragOhneRiester(), j), 0M, 0M, 0M, ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getKapitalWertAlleJahre_BausparvertragOhneRiester(), j), 0M, 0M);
                        result.add(ansparphaseWohnRiester);
                    }
                    break;
                case WohnRiesterVertragsart.MitRiesterBausparvertrag:
                    for (int j = getVersorgungsWegWohnRiester().getAnsparStartJahr().getYear(); j <= getVersorgungsWegWohnRiester().getAnsparEndJahr().getYear(); j++)
                    {
                        // Here every column is filled, and savings and capital value come from the
                        // series that belong to the subsidised building savings contract.
                        AnsparphaseWohnRiester ansparphaseWohnRiester = new AnsparphaseWohnRiester(j, ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getSparleistungAnsparphaseAlleJahre_BausparvertragMitRiester(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getSparleistungMaximalFoerderbarAlleJahre(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getSteuerersparnisAnsparphaseAlleJahre(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getNettobeitragAnsparphaseAlleJahre(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getKapitalWertAlleJahre_BausparvertragMitRiester(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getZulagenAnsparphaseAlleJahre(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getEigenbeitragAnsparphaseAlleJahre(), j));
                        result.add(ansparphaseWohnRiester);
                    }
                    break;
                case WohnRiesterVertragsart.RiesterRentenVertrag:
                    // Same columns as the subsidised building savings contract, but savings and
                    // capital value come from the pension contract series.
                    for (int j = getVersorgungsWegWohnRiester().getAnsparStartJahr().getYear(); j <= getVersorgungsWegWohnRiester().getAnsparEndJahr().getYear(); j++)
                    {
                        // The maximum subsidisable savings, tax saving, net contribution, grants
                        // and own contribution series are the same ones the building savings case
                        // uses, so those columns are the same for both subsidised types in a given
                        // year.
                        AnsparphaseWohnRiester ansparphaseWohnRiester = new AnsparphaseWohnRiester(j, ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getSparleistungAnsparphaseAlleJahre_RiesterRentenVertrag(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getSparleistungMaximalFoerderbarAlleJahre(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getSteuerersparnisAnsparphaseAlleJahre(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getNettobeitragAnsparphaseAlleJahre(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getKapitalWertAlleJahre_RiesterRentenVertrag(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getZulagenAnsparphaseAlleJahre(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getEigenbeitragAnsparphaseAlleJahre(), j));
                        result.add(ansparphaseWohnRiester);
                    }
                    break;
            }
            // A contract type not handled above gives an empty list.
            return result;
        }

        /// <summary>
        /// One row per loan year from the loan start year to the loan end year, both included.
        /// </summary>
        public IListJN<DarlehensphaseWohnRiester> getDarlehensphaseWohnRiester(WohnRiesterVertragsart wohnRiesterVertragsart)
        {

            // As with the saving rows, an unhandled contract type leaves this list empty.
            IListJN<DarlehensphaseWohnRiester> result = new ListJN<DarlehensphaseWohnRiester>();
            switch (wohnRiesterVertragsart)
            {
                // Without the subsidy there is no savings payment, subsidy or subsidised home
                // account during the loan, so those columns are 0.
                case WohnRiesterVertragsart.OhneRiester:
                    // The loop runs over the inclusive loan year range, so a loan from 2025 to
                    // 2044 gives twenty rows.
                    for (int j = getVersorgungsWegWohnRiester().getDarlehensStartJahr().getYear(); j <= getVersorgungsWegWohnRiester().getDarlehensEndJahr().getYear(); j++)
                    {
                        // Positional arguments: year, building loan repayment, building loan
                        // interest, bank loan repayment, bank loan interest, savings during the
                        // loan, subsidy during the loan, own financing cost, home subsidy account
                        // balance. Positions six, seven and nine are 0 here.
                        DarlehensphaseWohnRiester darlehensphaseWohnRiester = new DarlehensphaseWohnRiester(j, ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getTilgungBauspardarlehenAlleJahre_BausparvertragOhneRiester(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getZinslastBauspardarlehenAlleJahre_BausparvertragOhneRiester(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getTilgungBankdarlehenAlleJahre_BausparvertragOhneRiester(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getZinslastBankdarlehenAlleJahre_BausparvertragOhneRiester(), j), 0M, 0M, ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getEigenerFinanzierungsAufwand_BausparvertragOhneRiester(), j), 0M);
                        result.add(darlehensphaseWohnRiester);
                    }
                    break;
                case WohnRiesterVertragsart.MitRiesterBausparvertrag:
                    for (int j = getVersorgungsWegWohnRiester().getDarlehensStartJahr().getYear(); j <= getVersorgungsWegWohnRiester().getDarlehensEndJahr().getYear(); j++)
                    {
                        // All eight values come from the series for the subsidised building
                        // savings contract, including the home subsidy account balance.
                        DarlehensphaseWohnRiester darlehensphaseWohnRiester = new DarlehensphaseWohnRiester(j, ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getTilgungBauspardarlehenAlleJahre_BausparvertragMitRiester(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getZinslastBauspardarlehenAlleJahre_BausparvertragMitRiester(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getTilgungBankdarlehenAlleJahre_BausparvertragMitRiester(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getZinslastBankdarlehenAlleJahre_BausparvertragMitRiester(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getSparleistungDarlehensphaseAlleJahre_BausparvertragMitRiester(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getRiesterFoerderungDarlehensphase_BausparvertragMitRiester(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getEigenerFinanzierungsAufwand_BausparvertragMitRiester(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getStandWohnFoerderKonto_BausparvertragMitRiester(), j));
                        result.add(darlehensphaseWohnRiester);
                    }
                    break;
                // The pension contract has no building savings loan, so its repayment and interest
                // are 0 and only the bank loan is filled.
                case WohnRiesterVertragsart.RiesterRentenVertrag:
                    for (int j = getVersorgungsWegWohnRiester().getDarlehensStartJahr().getYear(); j <= getVersorgungsWegWohnRiester().getDarlehensEndJahr().getYear(); j++)
                    {
                        // Positions two and three are 0, which matches the 0 building loan amount
                        // and interest in the totals for this contract type.
                        DarlehensphaseWohnRiester darlehensphaseWohnRiester = new DarlehensphaseWohnRiester(j, 0M, 0M, ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getTilgungBankdarlehenAlleJahre_RiesterRentenVertrag(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getZinslastBankdarlehenAlleJahre_RiesterRentenVertrag(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getSparleistungDarlehensphaseAlleJahre_RiesterRentenVertrag(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getRiesterFoerderungDarlehensphase_RiesterRentenVertrag(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getEigenerFinanzierungsAufwand_RiesterRentenVertrag(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getStandWohnFoerderKonto_RiesterRentenVertrag(), j));
                        result.add(darlehensphaseWohnRiester);
                    }
                    break;
            }

            return result;
        }

        /// <summary>
        /// Taxation rows cover the taxation start to end year; OhneRiester has no case and always
        /// gives an empty list.
        /// </summary>
        public IListJN<RentenphaseWohnRiester> getRentenphaseWohnRiester(WohnRiesterVertragsart wohnRiesterVertragsart)
        {

            // A contract type without a case below returns this empty list.
            IListJN<RentenphaseWohnRiester> result = new ListJN<RentenphaseWohnRiester>();
            switch (wohnRiesterVertragsart)
            {
                
                case WohnRiesterVertragsart.MitRiesterBausparvertrag:
                    // Rows cover the inclusive taxation range taken from the versorgungsWeg, which
                    // is separate from the saving and loan ranges.
                    for (int j = getVersorgungsWegWohnRiester().getBesteuerungsStartJahr().getYear(); j <= getVersorgungsWegWohnRiester().getBesteuerungsEndJahr().getYear(); j++)
                    {
                        // Positional arguments: year, taxable amount, tax, discounted tax, each
                        // taken from the building savings contract series.
                        RentenphaseWohnRiester rentenphaseWohnRiester = new RentenphaseWohnRiester(j, ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getZuVersteuernderRiesterBetrag_BausparvertragMitRiester(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getRiesterSteuer_BausparvertragMitRiester(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getRiesterSteuerungAbgezinst_BausparvertragMitRiester(), j));
                        result.add(rentenphaseWohnRiester);
                    }
                    break;
                case WohnRiesterVertragsart.RiesterRentenVertrag:
                    for (int j = getVersorgungsWegWohnRiester().getBesteuerungsStartJahr().getYear(); j <= getVersorgungsWegWohnRiester().getBesteuerungsEndJahr().getYear(); j++)
                    {
                        // Same columns as above, read from the pension contract series.
                        RentenphaseWohnRiester rentenphaseWohnRiester = new RentenphaseWohnRiester(j, ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getZuVersteuernderRiesterBetrag_RiesterRentenVertrag(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getRiesterSteuer_RiesterRentenVertrag(), j), ListHelper.getJahresWertBetragDatum(getVersorgungsWegWohnRiester().getRiesterSteuerungAbgezinst_RiesterRentenVertrag(), j));
                        result.add(rentenphaseWohnRiester);
                    }
                    break;
            }

            return result;
        }

        /// <summary>
        /// Loan totals per contract type; the columns set to 0 match the zeros in the yearly rows
        /// of the loan phase.
        /// </summary>
        public DarlehensphaseWohnRiesterSumme getDarlehensphaseSummeWohnRiester(WohnRiesterVertragsart wohnRiesterVertragsart)
        {

            // The object is created before the switch, so the method never returns null. For a
            // type without a case, its fields keep whatever the constructor sets.
            DarlehensphaseWohnRiesterSumme result = new DarlehensphaseWohnRiesterSumme();
            switch (wohnRiesterVertragsart)
            {
                case WohnRiesterVertragsart.OhneRiester:
                    result.setBauspardarlehen(getVersorgungsWegWohnRiester().getBauspardarlehen_BausparvertragOhneRiester());
                    result.setSummeZinslastBauspardarlehen(getVersorgungsWegWohnRiester().getSummeZinslastBauspardarlehen_BausparvertragOhneRiester());
                    result.setBankdarlehen(getVersorgungsWegWohnRiester().getBankdarlehen_BausparvertragOhneRiester());
                    result.setSummeZinslastBankdarlehen(getVersorgungsWegWohnRiester().getSummeZinslastBankdarlehen_BausparvertragOhneRiester());
                    // Savings and subsidy during the loan are 0 without the subsidy, which matches
                    // positions six and seven of the yearly loan rows.
                    result.setSummeSparleistungDarlehensphase(0M);
                    result.setSummeRiesterFoerderungDarlehensphase(0M);        
                    result.setSummeEigenerFinanzierungsaufwandDarlehensphase(getVersorgungsWegWohnRiester().getSummeEigenerFinanzierungsaufwandDarlehensphase_BausparvertragOhneRiester());

                break;
                case WohnRiesterVertragsart.MitRiesterBausparvertrag:
                    // Every total here is the summed counterpart of a series that the yearly loan
                    // rows for this type read.
                    result.setBauspardarlehen(getVersorgungsWegWohnRiester().getBauspardarlehen_BausparvertragMitRiester());
                    result.setSummeZinslastBauspardarlehen(getVersorgungsWegWohnRiester().getSummeZinslastBauspardarlehen_BausparvertragMitRiester());
                    result.setBankdarlehen(getVersorgungsWegWohnRiester().getBankdarlehen_BausparvertragMitRiester());
                    result.setSummeZinslastBankdarlehen(getVersorgungsWegWohnRiester().getSummeZinslastBankdarlehen_BausparvertragMitRiester());
                    result.setSummeSparleistungDarlehensphase(getVersorgungsWegWohnRiester().getSummeSparleistungDarlehensphase_BausparvertragMitRiester());
                    result.setSummeRiesterFoerderungDarlehensphase(getVersorgungsWegWohnRiester().getSummeRiesterFoerderungDarlehensphase_BausparvertragMitRiester());
                    result.setSummeEigenerFinanzierungsaufwandDarlehensphase(getVersorgungsWegWohnRiester().getSummeEigenerFinanzierungsaufwandDarlehensphase_BausparvertragMitRiester());
                break;
                case WohnRiesterVertragsart.RiesterRentenVertrag:
                    // With no building savings loan, both the loan amount and its interest total
                    // are 0. Only the bank loan and the subsidy-related totals are read from the
                    // versorgungsWeg.
                    result.setBauspardarlehen(0M);
                    result.setSummeZinslastBauspardarlehen(0M); 
                    result.setBankdarlehen(getVersorgungsWegWohnRiester().getBankdarlehen_RiesterRentenVertrag());
                    result.setSummeZinslastBankdarlehen(getVersorgungsWegWohnRiester().getSummeZinslastBankdarlehen_RiesterRentenVertrag());
                    result.setSummeSparleistungDarlehensphase(getVersorgungsWegWohnRiester().getSummeSparleistungDarlehensphase_RiesterRentenVertrag());
                    result.setSummeRiesterFoerderungDarlehensphase(getVersorgungsWegWohnRiester().getSummeRiesterFoerderungDarlehensphase_RiesterRentenVertrag());
                    result.setSummeEigenerFinanzierungsaufwandDarlehensphase(getVersorgungsWegWohnRiester().getSummeEigenerFinanzierungsaufwandDarlehensphase_RiesterRentenVertrag());
                break;
            }

            return result;
        }

        /// <summary>
        /// Grants, own contribution, tax saving and net contribution are shared by all contract
        /// types; only the savings total depends on the type.
        /// </summary>
        public AnsparphaseWohnRiesterSumme getAnsparphaseSummeWohnRiester(WohnRiesterVertragsart wohnRiesterVertragsart)
        {
            // These four totals are set before the switch and do not depend on the contract type.
            // A type without a case leaves the savings total at the constructor's value.
            AnsparphaseWohnRiesterSumme result = new AnsparphaseWohnRiesterSumme();
            result.setSummeZulagen(getVersorgungsWegWohnRiester().getSummeZulagenAnsparphase());
            result.setSummeEigenbeitrag(getVersorgungsWegWohnRiester().getSummeEigenbeitragAnsparphase());
            result.setSummeSteuerersparnis(getVersorgungsWegWohnRiester().getSummeSteuerersparnisAnsparphase());
            result.setSummeNettobeitrag(getVersorgungsWegWohnRiester().getSummeNettobeitragAnsparphase());
            switch (wohnRiesterVertragsart)
            {
                case WohnRiesterVertragsart.OhneRiester:
                    // The savings total comes from the series whose yearly values fill the savings
                    // column for the same type in getAnsparphaseWohnRiester.
                    result.setSummeSparleistung(getVersorgungsWegWohnRiester().getSummeSparleistungAnsparphase_BausparvertragOhneRiester());
                break;
                case WohnRiesterVertragsart.MitRiesterBausparvertrag:                    
                    result.setSummeSparleistung( getVersorgungsWegWohnRiester().getSummeSparleistungAnsparphase_BausparvertragMitRiester());
                break;
                case WohnRiesterVertragsart.RiesterRentenVertrag:
                    result.setSummeSparleistung(getVersorgungsWegWohnRiester().getSummeSparleistungAnsparphase_RiesterRentenVertrag());
                break;
            }

            return result;
        }

        /// <summary>
        /// The age shown is one above the stored loan end age, so a shown 65 is stored as 64; the
        /// getters add the 1 back.
        /// </summary>
        public void setDarlehensEndeAlterAnzeige([XmlIgnore]int value)
        {
            // No range check runs here against the minimum and maximum display bounds. A shown 0
            // would store -1.
            getVersorgungsWegWohnRiester().setDarlehensEndeAlter((value - 1));
        }

        public int getDarlehensEndeAlterAnzeige()
        {
            // This undoes the setter's shift, so setting 65 and then reading gives 65 again while
            // the stored age is 64.
            return getVersorgungsWegWohnRiester().getDarlehensEndeAlter() + 1;
        }

        /// <summary>
        /// Bounds use the same plus-one shift so the shown value and its limits stay comparable.
        /// </summary>
        public int getMaxDarlehensEndeAlterAnzeige()
        {
            // A stored maximum of 69 is shown as 70, so a check of the shown value against this
            // bound matches the stored comparison.
            return getVersorgungsWegWohnRiester().getMaxDarlehensEndeAlter() + 1;
        }

        public int getMinDarlehensEndeAlterAnzeige()
        {
            // This uses the same plus-one shift, so a stored minimum of 30 is shown as 31.
            return getVersorgungsWegWohnRiester().getMinDarlehensEndeAlter() + 1;
        }

        /// <summary>
        /// A saving duration of 0 means immediate purchase, which gives the financing title instead
        /// of the building savings title.
        /// </summary>
        public String getTitelDetailAnalysen(WohnRiesterVertragsart wohnRiesterVertragsart)
        {
            // The title is chosen first by contract type and then, for the two building savings
            // types, by whether the saving duration is 0.
            if (wohnRiesterVertragsart == WohnRiesterVertragsart.OhneRiester)
            {
                if (getVersorgungsWegWohnRiester().getAnsparDauer() == 0)
                {
                    return "Finanzierung ohne Riester-Förderung";
                }
                else
                {
                    return "Baufinanzierung mit Bausparvertrag (ohne Wohn-Riester)";
                }
            }
            else if (wohnRiesterVertragsart == WohnRiesterVertragsart.MitRiesterBausparvertrag)
            {
                if (getVersorgungsWegWohnRiester().getAnsparDauer() == 0)
                {
                    return "Finanzierung mit Riester-Förderung";
                }
                else
                {
                    return "Baufinanzierung mit Riester-Bausparvertrag";
                }
            }
            else if (wohnRiesterVertragsart == WohnRiesterVertragsart.RiesterRentenVertrag)
            {
                // For the pension contract the title does not depend on the saving duration.
                return "Baufinanzierung mit Entnahme aus Riester-Renten-Vertrag ";
            }
            else
            {
                // Any other contract type gets this fallback text instead of an exception.
                return "Vertragsart inbekannt";
            }
        }


        /// <summary>
        /// Reads and writes the same field as the get and set methods, so both paths share state.
        /// Setting it behaves like setVersorgungsWegWohnRiester, without re-registering events and
        /// without passing on the customer.
        /// </summary>
        public VersorgungsWegWohnRiester VersorgungsWegWohnRiester
        {
            get { return versorgungsWegWohnRiester; }
            set { versorgungsWegWohnRiester = value; }
        }
        /// <summary>
        /// This property wraps the same nullable field as getErwerbssicherheit and
        /// setErwerbssicherheit, so null passes through unchanged.
        /// </summary>
        public bool? Erwerbssicherheit
        {
            get { return erwerbssicherheit; }
            set { erwerbssicherheit = value; }
        }

    }
}
