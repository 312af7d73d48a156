/*
 * Base for objects tied to a customer that track whether they need recalculating through a dirty
 * flag. setKunde subscribes the object to the customer's data-changed event, and from then on any
 * customer change marks the object dirty; an observer update marks it dirty as well. Subclass
 * setters call the typed doDataChangedEvent overloads with the old and new value. These raise this
 * object's own DataChangedEvent only when the value really changed, an application context exists
 * and the context does not disable data changes.
 */
using Common_Base.Application;
using Common_Base.Config.Entities;
using Common_Base.Delegates;
using Common_Base.Observer.Interfaces;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.Kundendaten;
using EvraRia.Util;
using System;

namespace Common_Core.Basisklassen
{


    public abstract class AbstractBaseObject : IObserver
    {
        /// <summary>
        /// Private backing delegate for DataChangedEvent, kept as a field so that
        /// isDataChangedEventNULL and doDataChangedEvent can read it directly.
        /// </summary>
        private DataChanged dataChanged = null;
        protected abstract void cleanUp();

        private Kunde kunde = null;
        /// <summary>
        /// Starts true, so a new object counts as changed until setDirty(false) clears it.
        /// </summary>
        private bool dirty = true;

        protected AbstractBaseObject()
        {
        }

        private void registerKunde()
        {

            // Removing the handler first matters because removing one that is not attached does
            // nothing, whereas adding it twice would make the customer call Kunde_DataChangedEvent
            // twice per change when setKunde is called again with the same customer.
            if (getKunde() != null)
            {
                // Registriere den eigenen Listener

                // erst löschen sonst wird eine Methode 2 mal aufgerufen.
                getKunde().deregisterDataChangedEvent(Kunde_DataChangedEvent);

                getKunde().registerDataChangedEvent(Kunde_DataChangedEvent);
            }
        }


        /// <summary>
        /// Setter für das Kundenobjekt.
        /// </summary>
        /// <param name="k">das Kundenobjekt</param>
        public virtual void setKunde(Kunde k)
        {
            // Assigned before registering so that registerKunde sees the new customer; a null
            // customer is just stored and nothing is registered.
            this.kunde = k;
            registerKunde();
        }


        /// <summary>
        /// gibt das Kundenobjekt zurück
        /// Es kann auch null sein.
        /// </summary>
        /// <returns>das zugewiesene Kundenobjekt</returns>
        public Kunde getKunde()
        {
            return this.kunde;
        }
                
        /// <summary>
        /// Field-by-field copy; the copy shares the referenced objects with this one.
        /// </summary>
        protected Object shallowCopy()
        {
            return ObjectUtilsJN.shallowCopy(this);
        }

        public virtual void setDirty(bool value)
        {
            this.dirty = value;
        }

        public virtual bool isDirty()
        {
            return this.dirty;
        }


        /// <summary>
        /// Called by the customer on its own data changes. It only marks this object dirty and does
        /// not pass the event on to this object's listeners.
        /// </summary>
        public virtual void Kunde_DataChangedEvent()
        {
            setDirty(true);
        }


        #region DataChanged

        /// <summary>
        /// Each typed overload compares old and new and calls the parameterless doDataChangedEvent
        /// only when they differ, so setters can call it unconditionally.
        /// </summary>
        protected void doDataChangedEvent(Decimal oldValue, Decimal newValue)
        {
            if (oldValue != newValue)
            {
                doDataChangedEvent();
            }
        }

        protected void doDataChangedEvent(Int32 oldValue, Int32 newValue)
        {
            if (oldValue != newValue)
            {
                doDataChangedEvent();
            }
        }

        protected void doDataChangedEvent(Boolean oldValue, Boolean newValue)
        {
            if (oldValue != newValue)
            {
                doDataChangedEvent();
            }
        }

        protected void doDataChangedEvent(Betrag oldValue, Betrag newValue)
        {
            if (!oldValue.Equals(newValue))
            {
                doDataChangedEvent();
            }
        }

        protected void doDataChangedEvent(DateTimeJN oldValue, DateTimeJN newValue)
        {
            // Fires only when compareDate reports a nonzero difference.
            if (oldValue.compareDate(newValue) != 0)
            {
                doDataChangedEvent();
            }
        }

        /// <summary>
        /// Null to null fires nothing, null to any value fires, and a value to an Equals-equal
        /// value fires nothing. Every other pair reaches the final check and fires.
        /// </summary>
        protected void doDataChangedEvent(Enum oldValue, Enum newValue)
        {
            if (oldValue == null)
            {
                if (newValue == null)
                {
                    return;
                }
                else
                {
                    doDataChangedEvent();
                    return;
                }
            }
            else
            {
                if (oldValue.Equals(newValue))
                {
                    return;
                }
            }

            if (oldValue != newValue)
            {
                doDataChangedEvent();
            }
        }

        protected void doDataChangedEvent(String oldValue, String newValue)
        {
            // Null and empty count as the same "no value": null to "" fires nothing, "" to "a"
            // fires, and "a" to null fires because "a".Equals(null) is false.
            if (StringUtilJN.isNullOrEmpty(oldValue))
            {
                if (!StringUtilJN.isNullOrEmpty(newValue))
                {
                    doDataChangedEvent();
                }
            }
            else
            {
                if (oldValue.Equals(newValue))
                {
                    return;
                }
                if (oldValue != newValue)
                {
                    doDataChangedEvent();
                }
            }
        }


        public void doDataChangedEvent()
        {
            // Without a context, or while the context disables data changes, the change is dropped
            // rather than queued.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            if (AppContextProvider.getApplicationContext().isDisableDataChange())
            {
                return;
            }
            if (dataChanged != null)
            {
                dataChanged();
            }
        }
        #endregion DataChanged


        #region IObserver Members

        /// <summary>
        /// The observer callback ignores both arguments and only marks the object dirty.
        /// </summary>
        public virtual void update(Object theObserved, Object changeInfo)
        {
            this.setDirty(true);
        }

        #endregion IObserver Members


        #region Event

        /// <summary>
        /// Event, das bei einer Datenänderung ausgelöst wird.
        /// </summary>
        public event DataChanged DataChangedEvent
        {
            add
            {
                dataChanged += value;
            }
            remove
            {
                dataChanged -= value;
            }
        }

        /// <summary>
        /// Damit man sehen kann ob es jemanden gibt der sich für dieses Event interessiert
        /// </summary>
        /// <returns>gibt an ob es keine Handler gibt die auf dieses Event reagieren</returns>
        public Boolean isDataChangedEventNULL()
        {
            return (dataChanged == null);
        }

        /// <summary>
        /// Zum Registrieren eines Event Handlers
        /// </summary>
        /// <param name="dataChanged"></param>
        public void registerDataChangedEvent(DataChanged dataChanged)
        {
            DataChangedEvent += dataChanged;
        }
        #endregion Event


        public virtual void deregisterDataChangedEvent(DataChanged dataChanged)
        {
            // Besides removing the given handler, this also unhooks this object's
            // Kunde_DataChangedEvent from its customer whenever a context and a customer exist.
            // After that, customer changes no longer mark the object dirty until setKunde
            // registers it again.
            DataChangedEvent -= dataChanged;
            if ((AppContextProvider.getApplicationContext() != null && getKunde() != null))
            {
                getKunde().deregisterDataChangedEvent(Kunde_DataChangedEvent);
            }
        }


    }

}
