/*
 * Collects the results of the KVNR calculation for output. It holds scalar decimal figures, the
 * statutory insurance status and a reference to the Vorsorgeaufwendungen input. It also owns one
 * PKV and one GKV detail object, which the constructor creates. Every field is set and read
 * through plain getter/setter pairs with no computation, so each figure is 0, or null for the
 * input reference, until a caller sets it.
 */
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;

namespace Tool_Core.KVNR.Service.Output
{
    public class OutputKVNRService : IOutputKVNRService
    {
        /// <summary>
        /// Readonly and created once, so getPKV always returns the same instance. Callers fill it
        /// through that reference, and changes show in this object.
        /// </summary>
        private readonly PKV pkv;
        /// <summary>
        /// Same arrangement as pkv: one GKV instance per service, filled through getGKV.
        /// </summary>
        private readonly GKV gkv;

        private decimal beitragZusatzversicherungGesamt;
        /// <summary>
        /// Written by setSteuervorteil only. getGesamtSteuervorteil reads differenzSteuervorteil,
        /// not this field.
        /// </summary>
        private decimal steuervorteil;
        private decimal eigenanteil;
        private decimal steuerlichAbzugsfaehigerBeitrag;
        private decimal nichtAbzugsfaehigeKV;
        private decimal abzugsfaehigerKVPVBeitrag;
        private decimal grenzsteuersatz;
        private decimal vorsorgeaufwendungen;
        private VersicherungsstatusGKVPV statusGesetzlicheKrankenversicherung;
        private decimal differenzVorsorgeaufwendungen;
        /// <summary>
        /// setGesamtSteuervorteil writes this field and getGesamtSteuervorteil reads it, so the
        /// Gesamt pair and the Steuervorteil pair hold separate values.
        /// </summary>
        private decimal differenzSteuervorteil;
        private decimal eigenanteilOhneZusatz;


        /// <summary>
        /// Stores the caller's object by reference, with no copy made, and stays null until
        /// setInputVorsorgeaufwendungen is called.
        /// </summary>
        private InputVorsorgeaufwendungen inputVorsorgeaufwendungen;

        /// <summary>
        /// Only the two detail objects are created here. All scalar results keep their default of 0
        /// until set.
        /// </summary>
        public OutputKVNRService()
        {
            pkv = new PKV();
            gkv = new GKV();
        }

        public void setGesamtbeitragPrivateZusatzversicherung(decimal value)
        {
            beitragZusatzversicherungGesamt = value;
        }

        public decimal getGesamtbeitragPrivateZusatzversicherung()
        {
            return beitragZusatzversicherungGesamt;
        }

        public PKV getPKV()
        {
            return pkv;
        }

        public GKV getGKV()
        {
            return gkv;
        }

        public void setSteuerlichAbzugsfaehigerBeitrag(decimal value)
        {
            steuerlichAbzugsfaehigerBeitrag = value;
        }

        public decimal getSteuerlichAbzugsfaehigerBeitrag()
        {
            return steuerlichAbzugsfaehigerBeitrag;
        }

        public void setEigenanteil(decimal value)
        {
            eigenanteil = value;
        }

        public decimal getEigenanteil()
        {
            return eigenanteil;
        }

        public void setNichtAbzugsfaehigeKV(decimal value)
        {
            nichtAbzugsfaehigeKV = value;
        }

        public decimal getNichtAbzugsfaehigeKV()
        {
            return nichtAbzugsfaehigeKV;
        }

        public void setAbzugsfaehigerKVPVBeitrag(decimal value)
        {
            abzugsfaehigerKVPVBeitrag = value;
        }

        public decimal getAbzugsfaehigerKVPVBeitrag()
        {
            return abzugsfaehigerKVPVBeitrag;
        }

        public void setGrenzsteuersatz(decimal value)
        {
            grenzsteuersatz = value;
        }

        public decimal getGrenzsteuersatz()
        {
            return grenzsteuersatz;
        }

        public void setSteuervorteil(decimal value)
        {
            steuervorteil = value;
        }

        public decimal getSteuervorteil()
        {
            return steuervorteil;
        }

        public void setVorsorgeaufwendungen(decimal value)
        {
            vorsorgeaufwendungen = value;
        }

        public void setStatusGesetzlicheKrankenversicherung(VersicherungsstatusGKVPV value)
        {
            statusGesetzlicheKrankenversicherung = value;
        }

        public VersicherungsstatusGKVPV getStatusGesetzlicheKrankenversicherung()
        {
            return statusGesetzlicheKrankenversicherung;
        }

        public void setDifferenzVorsorgeaufwendungen(decimal value)
        {
            differenzVorsorgeaufwendungen = value;
        }

        public decimal getDifferenzVorsorgeaufwendungen()
        {
            return differenzVorsorgeaufwendungen;
        }

        /// <summary>
        /// Despite the method name, this stores into differenzSteuervorteil, and
        /// getGesamtSteuervorteil returns it from there.
        /// </summary>
        public void setGesamtSteuervorteil(decimal value)
        {
            differenzSteuervorteil = value;
        }

        public void setEigenanteilOhneZusatz(decimal value)
        {
            eigenanteilOhneZusatz = value;
        }

        public decimal getEigenanteilOhneZusatz()
        {
            return eigenanteilOhneZusatz;
        }

        public decimal getGesamtSteuervorteil()
        {
            return differenzSteuervorteil;
        }

        public decimal getVorsorgeaufwendungen()
        {
            return vorsorgeaufwendungen;
        }

        /// <summary>
        /// Replaces the stored reference. Passing null clears it, and getInputVorsorgeaufwendungen
        /// then returns null.
        /// </summary>
        public void setInputVorsorgeaufwendungen(InputVorsorgeaufwendungen inputVorsorgeaufwendungen1)
        {
            inputVorsorgeaufwendungen = inputVorsorgeaufwendungen1;
        }

        public InputVorsorgeaufwendungen getInputVorsorgeaufwendungen()
        {
            return inputVorsorgeaufwendungen;
        }
    }
}
