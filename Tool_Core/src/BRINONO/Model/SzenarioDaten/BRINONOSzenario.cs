/*
 * Keeps the BRINONO scenario subscribed to the global settings while its events are active, so
 * changes there reach doDataChangedEvent.
 */
using Common_Base.Delegates;


namespace Tool_Core.BRINONO.Model.SzenarioDaten
{
    /// <summary>
    /// BRINONO scenario that also recalculates when the global settings change.
    /// </summary>
    public class BRINONOSzenario : Common_Core.Model.SzenarioDaten.AVCommonSzenario 
    {
        public override void addEvents()
        {
            base.addEvents();
            Common_Core.Model.Einstellungen.AllgemeingueltigeEinstellungen.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
        }

        public override void removeEvents()
        {
            base.removeEvents();
            // Base events are removed first, then this handler is unsubscribed from the global
            // settings, mirroring addEvents.
            Common_Core.Model.Einstellungen.AllgemeingueltigeEinstellungen.deregisterDataChangedEvent(new DataChanged(this.doDataChangedEvent));
        }
    }
}
