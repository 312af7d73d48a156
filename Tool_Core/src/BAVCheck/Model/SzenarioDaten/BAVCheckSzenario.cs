/*
 * Scenario for the BAV check that adds a product recommendation and a chosen pension route to the
 * common scenario. initSzenario creates the recommendation and installs the BAV-check evaluation
 * table. addEvents and removeEvents hook and unhook the data-changed handler on the recommendation
 * and on the global settings, and initKunde passes the customer to the recommendation. The
 * recommendation must exist when addEvents, removeEvents or initKunde runs. deinitSzenario sets it
 * to null, so events have to be removed before that.
 */
using System;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Model.Einstellungen;
using Tool_Core.BAVCheck.Model.SzenarioDaten;

namespace Tool_Core.BAVCheck.Model.SzenarioDaten
{
    [Serializable()]
    public class BAVCheckSzenario : AVCommonSzenario
    {
        #region Membervariablen

        private EmpfehlungBAV empfehlungBAVProdukte;

        private VersorgungswegRente ausgewaehlterWeg;

        #endregion

        public BAVCheckSzenario()
            : base()
        { }

        protected override void initSzenario()
        {
            base.initSzenario();
            this.empfehlungBAVProdukte = new EmpfehlungBAV();
            this.setAuswertungTabellenData(new AuswertungTabellenDataBAVCheck());
        }

        public override void addEvents()
        {
            base.addEvents();

            this.empfehlungBAVProdukte.registerDataChangedEvent(this.doDataChangedEvent);
            AllgemeingueltigeEinstellungen.registerDataChangedEvent(this.doDataChangedEvent);
        }

        public override void deinitSzenario()
        {
            base.deinitSzenario();
            this.empfehlungBAVProdukte = null;
        }

        public override void removeEvents()
        {
            base.removeEvents();

            this.empfehlungBAVProdukte.deregisterDataChangedEvent(this.doDataChangedEvent);
            AllgemeingueltigeEinstellungen.deregisterDataChangedEvent(this.doDataChangedEvent);
        }

        public override void initKunde()
        {
            // Handed over before base.initKunde runs, so the recommendation already holds the
            // customer when the base initialisation continues.
            this.empfehlungBAVProdukte.setKunde(this.getKunde());
            base.initKunde();

        }

        #region Getter und Setter

        public void setEmpfehlungBAVProdukte(EmpfehlungBAV value)
        {
            this.empfehlungBAVProdukte = value;
        }

        public EmpfehlungBAV getEmpfehlungBAVProdukte()
        {
            return this.empfehlungBAVProdukte;
        }

        public void setAusgewaehlterWeg(VersorgungswegRente value)
        {
            this.ausgewaehlterWeg = value;
        }

        public VersorgungswegRente getAusgewaehlterWeg()
        {
            return this.ausgewaehlterWeg;
        }

        /// <summary>
        /// These properties route through the get and set methods, so logic added there applies to
        /// both ways of access.
        /// </summary>
        public EmpfehlungBAV EmpfehlungBAVProdukte
        {
            get { return this.getEmpfehlungBAVProdukte(); }
            set { this.setEmpfehlungBAVProdukte(value); }
        }

         public VersorgungswegRente AusgewaehlterWeg
        {
            get { return this.getAusgewaehlterWeg(); }
            set { this.setAusgewaehlterWeg(value); }
        }

        #endregion
    }
}
