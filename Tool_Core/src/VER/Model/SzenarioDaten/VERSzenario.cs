/*
 * Scenario with no data of its own: it adds to Szenario's event handling one subscription of
 * doDataChangedEvent to AllgemeingueltigeEinstellungen, set up in addEvents.
 */
using Common_Base.Application;
using Common_Core.Module;
using Common_Core.Model.Adapter.BAV;
using Common_Core.Model.Adapter.BAV.Input;
using Common_Core.Model.Einstellungen;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Util;
using Common_Base_Calc.Types.Enums;
using System.Xml.Serialization;
using System;

namespace Tool_Core.VER.Model.SzenarioDaten
{
	[Serializable]
	public class VERSzenario : Szenario
	{
        public VERSzenario() : base()
        {
        }

        public override void addEvents()
        {
            base.addEvents();
            AllgemeingueltigeEinstellungen.registerDataChangedEvent(doDataChangedEvent);
        }

        /// <summary>
        /// Pairs with addEvents, deregistering the same handler that it registered.
        /// </summary>
        public override void removeEvents()
        {
            base.removeEvents();
            AllgemeingueltigeEinstellungen.deregisterDataChangedEvent(doDataChangedEvent);
        }
    }
}
