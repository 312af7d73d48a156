/*
 * RSP scenario that, besides the base class wiring, attaches its data-changed handler to the
 * change notifications of AllgemeingueltigeEinstellungen in addEvents and detaches it in
 * removeEvents.
 */
using System;





using Common_Core.Model.Kundendaten;

using Common_Core.Model.SzenarioDaten;

using Common_Core.Model.Einstellungen;

using Common_Base.Delegates;







namespace Tool_Core.RSP.Model.SzenarioDaten

{
    [Serializable]

    public class RSPSzenario : AVCommonSzenario

    {

        #region addRemoveEvents

        public override void addEvents()

        {

            // Base events are wired first, then the settings notification is added.
            base.addEvents();



            // AllgemeingueltigeEinstellungen (AvD, Rueckgaben) update

            AllgemeingueltigeEinstellungen.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));

        }



        public override void removeEvents()

        {

            base.removeEvents();



            // AllgemeingueltigeEinstellungen (AvD, Rueckgaben) update

            AllgemeingueltigeEinstellungen.deregisterDataChangedEvent(new DataChanged(this.doDataChangedEvent));

        }

        #endregion

    }

}
