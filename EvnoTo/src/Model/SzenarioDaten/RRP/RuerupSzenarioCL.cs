/*
 * Extends a basic pension scenario with a value-development object and a product line defaulting
 * to PRODUKTLINIE2. initSzenario sets the classic route's variant to Zertifizierung and creates
 * the value-development object. addEvents routes that object's changes to the scenario's
 * data-changed event, and initKunde passes it the customer before the base setup. setValues
 * applies a new product line to the basic and classic routes through ProduktlinienService, marks
 * them dirty and then stores the line.
 */
using System;
using Common_Core.Basisklassen;
using Common_Core.Model.SzenarioDaten;
using Tool_Core.Ruerup.Model.SzenarioDaten;
using EvnoTo.Model.Types.Enums;
using Common_Base.Delegates;
using EvnoTo.Service;
using SyraNor.Quotes.QuariNia.Enums;
using Common_Base_Calc.Types.Enums;
using EvnoTo.Common.IF;

namespace EvnoTo.Model.SzenarioDaten.RRP 
{
    public class RuerupSzenarioCL : RuerupSzenario, IWertentwicklung
    {
        private Wertentwicklung wertentwicklung;
        private Produktlinie produktlinie = Produktlinie.PRODUKTLINIE2;
        
        public RuerupSzenarioCL()
            : base()
        {
        }

        #region Properties

        /// <summary>
        /// Raises the data-changed event only when the value differs from the stored one.
        /// </summary>
        public void setProduktlinie(Produktlinie value)
        {
            Produktlinie tmpProduktlinie = produktlinie;
            produktlinie = value;
            if (!tmpProduktlinie.Equals(produktlinie))
                base.doDataChangedEvent();

        }
        public Produktlinie getProduktlinie()
        {
            return produktlinie;
        }

        public void setWertentwicklung(Wertentwicklung value)
        {
            
            wertentwicklung = value;
        }
        public Wertentwicklung getWertentwicklung()
        {
            
            return wertentwicklung;
        }

        protected override void initSzenario()
        {
            base.initSzenario();
            getVersorgungswegKlassischeRente().setProduktVariante(ProduktVariante.Zertifizierung);
            // addEvents, removeEvents and initKunde dereference this without a null check, so they
            // need it created here and not yet cleared by deinitSzenario.
            wertentwicklung = new Wertentwicklung();
        }

        public override void addEvents()
        {
            base.addEvents();
            wertentwicklung.registerDataChangedEvent(new DataChanged(base.doDataChangedEvent));
        }

        public override void deinitSzenario()
        {
            base.deinitSzenario();
            if (wertentwicklung != null)
                wertentwicklung = null;
        }

        public override void removeEvents()
        {
            base.removeEvents();
            wertentwicklung.deregisterDataChangedEvent(new DataChanged(base.doDataChangedEvent));
        }

        public override void initKunde()
        {
            wertentwicklung.setKunde(getKunde());
            base.initKunde();
        }

        public void setValues(Produktlinie produktlinie1)
        {
 
            // The comparison must come before setProduktlinie updates the field. With
            // PRODUKTLINIE2 stored, setValues(PRODUKTLINIE2) skips the routes and raises no event,
            // while PRODUKTLINIE3 updates both routes and then raises it.
            if (!produktlinie1.Equals(produktlinie))
            {
   
                ProduktlinienService produktlinienService = new ProduktlinienService();

                produktlinienService.setProduktlinie(produktlinie1, getVersorgungsWegBasisrente(), getKunde().isVerheiratet(), false, true);
                produktlinienService.setProduktlinie(produktlinie1, getVersorgungswegKlassischeRente(), getKunde().isVerheiratet(), false, true);

                getVersorgungsWegBasisrente().setDirty(true);
                getVersorgungswegKlassischeRente().setDirty(true);
            }
            setProduktlinie(produktlinie1);

        }
        #endregion

        #region Properties

        public Produktlinie Produktlinie
        {
            get { return getProduktlinie(); }
            set { setProduktlinie(value); }
        }

        public Wertentwicklung Wertentwicklung
        {
            get { return getWertentwicklung(); }
            set { setWertentwicklung(value); }
        }
        #endregion


    }
}
