/*
 * Holds three switches for a scenario: two for tax savings and one for a higher GKV burden. Each
 * setter stores the new value and raises a change event carrying the old and the new value.
 * Nothing is derived from these values, so cleanUp has no work.
 */
using System;
using Common_Core.Basisklassen;
namespace Common_Core.Model.SzenarioDaten
{
    [Serializable]
    public class SteuerErsparnis : AbstractBaseObject
    {
        /// <summary>
        /// Starts false, while the two tax-saving switches below start true.
        /// </summary>
        private bool beruecksichtigungBelastungErhoehungGKV;
        private bool beruecksichtigungSteuerersparnisAltEinkG = true;
        private bool beruecksichtigungSteuerersparnisKVPVBeitraege = true;

        public SteuerErsparnis()
        {
        }

        public void setBeruecksichtigungSteuerersparnisAltEinkG(bool value)
        {
            // The old value is captured before the write so the event carries both values; the
            // event is raised even when they are equal.
            bool tmp = this.beruecksichtigungSteuerersparnisAltEinkG;
            this.beruecksichtigungSteuerersparnisAltEinkG = value;
            doDataChangedEvent(tmp, this.beruecksichtigungSteuerersparnisAltEinkG);
        }

        public bool isBeruecksichtigungSteuerersparnisAltEinkG()
        {
            return beruecksichtigungSteuerersparnisAltEinkG;
        }

        public void setBeruecksichtigungSteuerersparnisKVPVBeitraege(bool value)
        {
            bool tmp = this.beruecksichtigungSteuerersparnisKVPVBeitraege;
            this.beruecksichtigungSteuerersparnisKVPVBeitraege = value;
            doDataChangedEvent(tmp, this.beruecksichtigungSteuerersparnisKVPVBeitraege);
        }

        public bool isBeruecksichtigungSteuerersparnisKVPVBeitraege()
        {
            return beruecksichtigungSteuerersparnisKVPVBeitraege;
        }

        public void setBeruecksichtigungBelastungErhoehungGKV(bool value)
        {
            bool tmp = this.beruecksichtigungBelastungErhoehungGKV;
            this.beruecksichtigungBelastungErhoehungGKV = value;
            doDataChangedEvent(tmp, this.beruecksichtigungBelastungErhoehungGKV);
        }

        public bool isBeruecksichtigungBelastungErhoehungGKV()
        {
            return beruecksichtigungBelastungErhoehungGKV;
        }

        /// <summary>
        /// No field depends on another, so a dirty object has nothing to recompute.
        /// </summary>
        protected override void cleanUp()
        {
            return;
        }

        #region member

        /// <summary>
        /// The properties route through the get/set methods, so changes made through them raise the
        /// same change events.
        /// </summary>
        public bool BeruecksichtigungSteuerersparnisAltEinkG
        {
            get { return isBeruecksichtigungSteuerersparnisAltEinkG(); }
            set { setBeruecksichtigungSteuerersparnisAltEinkG(value); }
        }

        public bool BeruecksichtigungSteuerersparnisKVPVBeitraege
        {
            get { return isBeruecksichtigungSteuerersparnisKVPVBeitraege(); }
            set { setBeruecksichtigungSteuerersparnisKVPVBeitraege(value); }
        }

        public bool BeruecksichtigungBelastungErhoehungGKV
        {
            get { return isBeruecksichtigungBelastungErhoehungGKV(); }
            set { setBeruecksichtigungBelastungErhoehungGKV(value); }
        }
        #endregion
    }
}
