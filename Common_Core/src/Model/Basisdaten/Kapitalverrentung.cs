/*
 * Holds a KapitalVerrentungsArt and a capital-preservation percentage, and each setter hands the
 * previous and new value to doDataChangedEvent from AbstractBaseObject. The properties and Clone
 * go through those setters, so every write, including a copy, produces that call.
 */
namespace Common_Core.Model.Basisdaten
{
    using System;

    using Common_Base_Calc.Types.Enums;

    using Common_Core.Basisklassen;

    [Serializable]
    public class Kapitalverrentung : AbstractBaseObject, ICloneable
    {
        private decimal kapitalverrentungProzentsatzKapitalerhaltung;

        private KapitalVerrentungsArt kapitalVerrentungsArt;

        public Kapitalverrentung()
            : base()
        {

        }

        /// <summary>
        /// The old value is captured before the assignment so that doDataChangedEvent receives both
        /// the old and the new value.
        /// </summary>
        public void setKapitalVerrentungsArt(KapitalVerrentungsArt value)
        {
            KapitalVerrentungsArt old = this.kapitalVerrentungsArt;
            this.kapitalVerrentungsArt = value;
            this.doDataChangedEvent(old, this.kapitalVerrentungsArt);
        }

        public KapitalVerrentungsArt getKapitalVerrentungsArt()
        {
            return this.kapitalVerrentungsArt;
        }

        /// <summary>
        /// Accepts any decimal; no range is checked before the change is reported.
        /// </summary>
        public void setKapitalverrentungProzentsatzKapitalerhaltung(decimal value)
        {
            var old = this.kapitalverrentungProzentsatzKapitalerhaltung;
            this.kapitalverrentungProzentsatzKapitalerhaltung = value;
            this.doDataChangedEvent(old, this.kapitalverrentungProzentsatzKapitalerhaltung);
        }

        public decimal getKapitalverrentungProzentsatzKapitalerhaltung()
        {
            return this.kapitalverrentungProzentsatzKapitalerhaltung;
        }

        /// <summary>
        /// Copies through the setters, so doDataChangedEvent is also called on the new object, once
        /// for each value.
        /// </summary>
        public object Clone()
        {
            var kapitalverrentung = new Kapitalverrentung();

            kapitalverrentung.setKapitalverrentungProzentsatzKapitalerhaltung(
                this.getKapitalverrentungProzentsatzKapitalerhaltung());
            kapitalverrentung.setKapitalVerrentungsArt(this.getKapitalVerrentungsArt());

            return kapitalverrentung;
        }

        /// <summary>
        /// Overrides the base class hook with no work, since this class holds no extra resources.
        /// </summary>
        protected override void cleanUp()
        {

        }

        /// <summary>
        /// Both properties delegate to the get/set methods, so a property assignment takes the same
        /// notification path.
        /// </summary>
        public KapitalVerrentungsArt KapitalVerrentungsArt
        {
            get
            {
                return this.getKapitalVerrentungsArt();
            }

            set
            {
                this.setKapitalVerrentungsArt(value);
            }
        }

        public decimal KapitalverrentungProzentsatzKapitalerhaltung
        {
            get
            {
                return this.getKapitalverrentungProzentsatzKapitalerhaltung();
            }

            set
            {
                this.setKapitalverrentungProzentsatzKapitalerhaltung(value);
            }
        }
    }
}
