/*
 * Holds the tariff finder settings of one scenario: a home-purchase flag with its time value, an
 * insurance channel, a tariff count, and four weighting factors (flexibility, security, gross
 * yield, transparency) for each of four pension types. Each field setter stores the new value and
 * passes setDirty from the base class a flag, in most cases whether the value changed. Per-type
 * methods route a Rententyp to the matching field through a switch, and the overloads without a
 * type write one factor into all four types. getSummeGewichtung and isGewichtungValid read the
 * four factors of one type back through those switches, and setDefaultGewichtung writes the class
 * constants in. Two methods reach outside the object: one maps the client's investment strategy to
 * an investor type, the other picks a rating date from the application settings or the calculation
 * date.
 */
using EvraRia.Util;
using System;
using Common_Base;
using Common_Base.Application;
using Common_Core.Basisklassen;
using Common_Base_Calc.Types.Enums;

namespace Common_Core.Model.SzenarioDaten.Tariffinder
{
	/// <summary>
	/// Marked serialisable, so renaming or retyping a field can break the reading of scenarios that
	/// have already been stored.
	/// </summary>
	[Serializable]
	public class TariffinderTarife : AbstractBaseObject
	{
        /// <summary>
        /// The constructor only chains to the base constructor. All defaults come from the field
        /// initialisers, and in C# these run before the base constructor body, so they are already
        /// in place there.
        /// </summary>
        public TariffinderTarife()
            : base()
        {
        }

        /// <summary>
        /// This flag starts as false. Its companion time value below is a separate field with its
        /// own setter.
        /// </summary>
        bool erwerbEigenheim = false;
        /// <summary>
        /// This time value is stored independently of erwerbEigenheim and is not cleared when that
        /// flag is switched off.
        /// </summary>
        int zeitErwerbEigenheim = 0;
        /// <summary>
        /// Worked trace: original false and value true gives !false == true, which is true.
        /// Original false and value false gives !false == false, which is false, so setDirty
        /// receives false.
        /// </summary>
        public void setErwerbEigenheim(bool value) {
			// The old value has to be captured before the assignment on the next line, because the
			// comparison passed to setDirty needs both values.
			bool original = this.erwerbEigenheim;
			this.erwerbEigenheim = value;
			// The expression `!original == value` is true exactly when the new value differs from
			// the old one, so the dirty flag is raised only on a real change, as in the other
			// setters.
			this.setDirty(!original == this.erwerbEigenheim);
        }
        /// <summary>
        /// This reads the field directly, with no side effects.
        /// </summary>
        public bool isErwerbEigenheim() {
            return erwerbEigenheim;
        }

        /// <summary>
        /// The property forwards to the method pair, so assigning through it goes through the same
        /// change check and setDirty call as calling the setter.
        /// </summary>
        public bool ErwerbEigenheim
        {
            get { return isErwerbEigenheim(); }
            set { setErwerbEigenheim(value); }
        }

        /// <summary>
        /// The value is stored as given, so zero and negative numbers are accepted. For example,
        /// setting 5 over the default 0 passes true to setDirty, and setting 5 again passes false.
        /// </summary>
        public void setZeitErwerbEigenheim(int value)
        {
            // The previous value is captured here so that it can be compared after the field is
            // overwritten.
            int original = this.zeitErwerbEigenheim;
            this.zeitErwerbEigenheim = value;
            this.setDirty(original != this.zeitErwerbEigenheim);
        }
        public int getZeitErwerbEigenheim() {
            return zeitErwerbEigenheim;
        }

        /// <summary>
        /// Like the other properties in this class, this one adds no logic of its own beyond the
        /// get/set methods.
        /// </summary>
        public int ZeitErwerbEigenheim
        {
            get { return getZeitErwerbEigenheim(); }
            set { setZeitErwerbEigenheim(value); }
        }

        /// <summary>
        /// Derives the investor type from the strategy stored in the client's scenario. This
        /// requires getKunde(), its scenario and its investment wishes to be reachable when the
        /// method is called.
        /// </summary>
        public TF_Anlegertyp getAnlegertyp() {
            // Each case returns directly, so no break statements are needed. Any strategy outside
            // the listed cases reaches the default branch instead of throwing.
            switch (this.getKunde().getSzenario().getAnlagewuensche().getAnlagestrategie()) {
                // Both DEFAULT and HYBRID map to the same investor type.
                case Anlagestrategie.DEFAULT:
                    // DEFAULT is treated like HYBRID, so an unset or default strategy still yields
                    // SCHIEDSRICHTER rather than the fallback.
                    return TF_Anlegertyp .SCHIEDSRICHTER ;
                case Anlagestrategie.HYBRID:
                    return TF_Anlegertyp .SCHIEDSRICHTER ;
                case Anlagestrategie .SICHER_STRUKTURIERT:
                    // SICHER_STRUKTURIERT gets the same result as the default branch below.
                    // Removing this case would therefore not change the result.
                    return TF_Anlegertyp .TRANSPARENT ;
                // Both yield-oriented strategies map to the same investor type.
                case Anlagestrategie.SICHER_RENDITEORIENTIERT:
                    return TF_Anlegertyp .BERATUNGSAVERS ;
                case Anlagestrategie.RENDITEORIENTIERT:
                    return TF_Anlegertyp .BERATUNGSAVERS ;
                // Any strategy not listed here falls back to TRANSPARENT, which is the same result
                // as SICHER_STRUKTURIERT.
                default :
                    return TF_Anlegertyp .TRANSPARENT ; 
            }
        }

        /// <summary>
        /// POOL is the insurance channel used until a caller sets another one.
        /// </summary>
        TF_Versicherungsweg versicherungsweg = TF_Versicherungsweg.POOL;

        /// <summary>
        /// Enum values are compared by value. Reassigning POOL over POOL passes false to setDirty,
        /// and switching to any other member passes true.
        /// </summary>
        public void setVersicherungsweg(TF_Versicherungsweg value) {
            TF_Versicherungsweg original = this.versicherungsweg;
            this.versicherungsweg= value;
            this.setDirty(original != versicherungsweg);
        }
        public TF_Versicherungsweg getVersicherungsweg() {
            return versicherungsweg;
        }

        /// <summary>
        /// Assigning through this property goes through setVersicherungsweg, so the change check
        /// applies here as well.
        /// </summary>
        public TF_Versicherungsweg Versicherungsweg
        {
            get { return getVersicherungsweg(); }
            set { setVersicherungsweg(value); }
        }


        //Basisrente
        decimal gewichtungsfaktorFlexibilitaet_Basisrente = DEFAULTGEWICHTUNGFLEXIBILITAET;
        /// <summary>
        /// This is the first of sixteen weighting setters, all built on the same pattern: keep the
        /// old value, store the new one, and pass the comparison to setDirty. No range check is
        /// made, so negative values or values above 1 are stored, and they only surface when
        /// isGewichtungValid sums the set.
        /// </summary>
        public void setGewichtungsfaktorFlexibilitaet_Basisrente(decimal value) {
            // Decimal equality compares numeric value, not scale. Setting 0.25m over 0.250m
            // therefore counts as unchanged and passes false.
            decimal original = this.gewichtungsfaktorFlexibilitaet_Basisrente;
            this.gewichtungsfaktorFlexibilitaet_Basisrente = value;
            this.setDirty(original != this.gewichtungsfaktorFlexibilitaet_Basisrente);
        }
        public decimal getGewichtungsfaktorFlexibilitaet_Basisrente() {
            return gewichtungsfaktorFlexibilitaet_Basisrente;
        }
        /// <summary>
        /// The per-type getters and setters further down go through the get/set methods, not
        /// through these properties. A property and a method call therefore always reach the same
        /// field.
        /// </summary>
        public decimal GewichtungsfaktorFlexibilitaet_Basisrente
        {
            get { return getGewichtungsfaktorFlexibilitaet_Basisrente(); }
            set { setGewichtungsfaktorFlexibilitaet_Basisrente(value); }
        }
        /// <summary>
        /// Like the other three Basisrente fields, this is initialised from a class constant, so a
        /// new object starts with a weighting that sums to exactly 1.0.
        /// </summary>
        decimal gewichtungsfaktorSicherheit_Basisrente = DEFAULTGEWICHTUNGSICHERHEIT;
        public void setGewichtungsfaktorSicherheit_Basisrente(decimal value) {
            decimal original = this.gewichtungsfaktorSicherheit_Basisrente;
            this.gewichtungsfaktorSicherheit_Basisrente = value;
            this.setDirty(original != this.gewichtungsfaktorSicherheit_Basisrente);
        }
        public decimal getGewichtungsfaktorSicherheit_Basisrente() {
            return gewichtungsfaktorSicherheit_Basisrente;
        }
        public decimal GewichtungsfaktorSicherheit_Basisrente
        {
            get { return getGewichtungsfaktorSicherheit_Basisrente(); }
            set { setGewichtungsfaktorSicherheit_Basisrente(value); }
        }
        decimal gewichtungsfaktorBruttorendite_Basisrente = DEFAULTGEWICHTUNGRENDITE;
        public void setGewichtungsfaktorBruttorendite_Basisrente(decimal value) {
            decimal original = this.gewichtungsfaktorBruttorendite_Basisrente;
            this.gewichtungsfaktorBruttorendite_Basisrente = value;
            this.setDirty(original != this.gewichtungsfaktorBruttorendite_Basisrente);
        }
        public decimal getGewichtungsfaktorBruttorendite_Basisrente() {
            return gewichtungsfaktorBruttorendite_Basisrente;
        }
        public decimal GewichtungsfaktorBruttorendite_Basisrente
        {
            get { return getGewichtungsfaktorBruttorendite_Basisrente(); }
            set { setGewichtungsfaktorBruttorendite_Basisrente(value); }
        }
        /// <summary>
        /// Transparency has the smallest default weight (0.1), so it contributes least to the sum
        /// checked by isGewichtungValid.
        /// </summary>
        decimal gewichtungsfaktorTransparenz_Basisrente = DEFAULTGEWICHTUNGTRANSPARENZ;
        public void setGewichtungsfaktorTransparenz_Basisrente(decimal value) {
            decimal original = this.gewichtungsfaktorTransparenz_Basisrente;
            this.gewichtungsfaktorTransparenz_Basisrente = value;
            this.setDirty(original != this.gewichtungsfaktorTransparenz_Basisrente);
        }
        public decimal getGewichtungsfaktorTransparenz_Basisrente() {
            return gewichtungsfaktorTransparenz_Basisrente;
        }
        public decimal GewichtungsfaktorTransparenz_Basisrente
        {
            get { return getGewichtungsfaktorTransparenz_Basisrente(); }
            set { setGewichtungsfaktorTransparenz_Basisrente(value); }
        }

        //Riester
        decimal gewichtungsfaktorFlexibilitaet_Riester = DEFAULTGEWICHTUNGFLEXIBILITAET;
        /// <summary>
        /// The Riester group repeats the Basisrente pattern field for field. It is reached through
        /// the per-type methods via the RIESTERRENTE case.
        /// </summary>
        public void setGewichtungsfaktorFlexibilitaet_Riester(decimal value) {
            decimal original = this.gewichtungsfaktorFlexibilitaet_Riester;
            this.gewichtungsfaktorFlexibilitaet_Riester = value;
            this.setDirty(original != this.gewichtungsfaktorFlexibilitaet_Riester);
        }
        public decimal getGewichtungsfaktorFlexibilitaet_Riester() {
            return gewichtungsfaktorFlexibilitaet_Riester;
        }
        public decimal GewichtungsfaktorFlexibilitaet_Riester
        {
            get { return getGewichtungsfaktorFlexibilitaet_Riester(); }
            set { setGewichtungsfaktorFlexibilitaet_Riester(value); }
        }
        decimal gewichtungsfaktorSicherheit_Riester = DEFAULTGEWICHTUNGSICHERHEIT;
        public void setGewichtungsfaktorSicherheit_Riester(decimal value) {
            decimal original = this.gewichtungsfaktorSicherheit_Riester;
            this.gewichtungsfaktorSicherheit_Riester = value;
            this.setDirty(original != this.gewichtungsfaktorSicherheit_Riester);
        }
        public decimal getGewichtungsfaktorSicherheit_Riester() {
            return gewichtungsfaktorSicherheit_Riester;
        }
        public decimal GewichtungsfaktorSicherheit_Riester
        {
            get { return getGewichtungsfaktorSicherheit_Riester(); }
            set { setGewichtungsfaktorSicherheit_Riester(value); }
        }
        decimal gewichtungsfaktorBruttorendite_Riester = DEFAULTGEWICHTUNGRENDITE;

        public void setGewichtungsfaktorBruttorendite_Riester(decimal value) {
            decimal original = this.gewichtungsfaktorBruttorendite_Riester;
            this.gewichtungsfaktorBruttorendite_Riester = value;
            this.setDirty(original != this.gewichtungsfaktorBruttorendite_Riester);
        }
        public decimal getGewichtungsfaktorBruttorendite_Riester() {
            return gewichtungsfaktorBruttorendite_Riester;
        }
        public decimal GewichtungsfaktorBruttorendite_Riester
        {
            get { return getGewichtungsfaktorBruttorendite_Riester(); }
            set { setGewichtungsfaktorBruttorendite_Riester(value); }
        }
        decimal gewichtungsfaktorTransparenz_Riester = DEFAULTGEWICHTUNGTRANSPARENZ;

        public void setGewichtungsfaktorTransparenz_Riester(decimal value) {
            decimal original = this.gewichtungsfaktorTransparenz_Riester;
            this.gewichtungsfaktorTransparenz_Riester = value;
            this.setDirty(original != this.gewichtungsfaktorTransparenz_Riester);
        }
        public decimal getGewichtungsfaktorTransparenz_Riester() {
            return gewichtungsfaktorTransparenz_Riester;
        }
        public decimal GewichtungsfaktorTransparenz_Riester
        {
            get { return getGewichtungsfaktorTransparenz_Riester(); }
            set { setGewichtungsfaktorTransparenz_Riester(value); }
        }
        //PrivateRente
        decimal gewichtungsfaktorFlexibilitaet_PrivateRente = DEFAULTGEWICHTUNGFLEXIBILITAET;
        /// <summary>
        /// The PrivateRente group is selected by the PRIVATRENTE case in the per-type methods.
        /// </summary>
        public void setGewichtungsfaktorFlexibilitaet_PrivateRente(decimal value) {
            decimal original = this.gewichtungsfaktorFlexibilitaet_PrivateRente;
            this.gewichtungsfaktorFlexibilitaet_PrivateRente = value;
            this.setDirty(original != this.gewichtungsfaktorFlexibilitaet_PrivateRente);
        }
        public decimal getGewichtungsfaktorFlexibilitaet_PrivateRente() {
            return gewichtungsfaktorFlexibilitaet_PrivateRente;
        }
        public decimal GewichtungsfaktorFlexibilitaet_PrivateRente
        {
            get { return getGewichtungsfaktorFlexibilitaet_PrivateRente(); }
            set { setGewichtungsfaktorFlexibilitaet_PrivateRente(value); }
        }
        decimal gewichtungsfaktorSicherheit_PrivateRente = DEFAULTGEWICHTUNGSICHERHEIT;
        public void setGewichtungsfaktorSicherheit_PrivateRente(decimal value) {
            decimal original = this.gewichtungsfaktorSicherheit_PrivateRente;
            this.gewichtungsfaktorSicherheit_PrivateRente = value;
            this.setDirty(original != this.gewichtungsfaktorSicherheit_PrivateRente);
        }
        public decimal getGewichtungsfaktorSicherheit_PrivateRente() {
            return gewichtungsfaktorSicherheit_PrivateRente;
        }
        public decimal GewichtungsfaktorSicherheit_PrivateRente
        {
            get { return getGewichtungsfaktorSicherheit_PrivateRente(); }
            set { setGewichtungsfaktorSicherheit_PrivateRente(value); }
        }
        decimal gewichtungsfaktorBruttorendite_PrivateRente = DEFAULTGEWICHTUNGRENDITE;

        public void setGewichtungsfaktorBruttorendite_PrivateRente(decimal value) {
            decimal original = this.gewichtungsfaktorBruttorendite_PrivateRente;
            this.gewichtungsfaktorBruttorendite_PrivateRente = value;
            this.setDirty(original != this.gewichtungsfaktorBruttorendite_PrivateRente);
        }
        public decimal getGewichtungsfaktorBruttorendite_PrivateRente() {
            return gewichtungsfaktorBruttorendite_PrivateRente;
        }
        public decimal GewichtungsfaktorBruttorendite_PrivateRente
        {
            get { return getGewichtungsfaktorBruttorendite_PrivateRente(); }
            set { setGewichtungsfaktorBruttorendite_PrivateRente(value); }
        }
        decimal gewichtungsfaktorTransparenz_PrivateRente = DEFAULTGEWICHTUNGTRANSPARENZ;

        public void setGewichtungsfaktorTransparenz_PrivateRente(decimal value){
            decimal original = this.gewichtungsfaktorTransparenz_PrivateRente;
            this.gewichtungsfaktorTransparenz_PrivateRente = value;
            this.setDirty(original != this.gewichtungsfaktorTransparenz_PrivateRente);
        }
        public decimal getGewichtungsfaktorTransparenz_PrivateRente() {
            return gewichtungsfaktorTransparenz_PrivateRente;
        }
        public decimal GewichtungsfaktorTransparenz_PrivateRente
        {
            get { return getGewichtungsfaktorTransparenz_PrivateRente(); }
            set { setGewichtungsfaktorTransparenz_PrivateRente(value); }
        }
        //bav_modalität
        decimal gewichtungsfaktorFlexibilitaet_BAV = DEFAULTGEWICHTUNGFLEXIBILITAET;
        /// <summary>
        /// The BAV group is what the per-type methods select for the BASISBASISBASIS case.
        /// </summary>
        public void setGewichtungsfaktorFlexibilitaet_BAV(decimal value) {
            decimal original = this.gewichtungsfaktorFlexibilitaet_BAV;
            this.gewichtungsfaktorFlexibilitaet_BAV = value;
            this.setDirty(original != this.gewichtungsfaktorFlexibilitaet_BAV);
        }
        public decimal getGewichtungsfaktorFlexibilitaet_BAV() {
            return gewichtungsfaktorFlexibilitaet_BAV;
        }
        public decimal GewichtungsfaktorFlexibilitaet_BAV
        {
            get { return getGewichtungsfaktorFlexibilitaet_BAV(); }
            set { setGewichtungsfaktorFlexibilitaet_BAV(value); }
        }
        decimal gewichtungsfaktorSicherheit_BAV = DEFAULTGEWICHTUNGSICHERHEIT;
        public void setGewichtungsfaktorSicherheit_BAV(decimal value) {
            decimal original = this.gewichtungsfaktorSicherheit_BAV;
            this.gewichtungsfaktorSicherheit_BAV = value;
            this.setDirty(original != this.gewichtungsfaktorSicherheit_BAV);
        }
        public decimal getGewichtungsfaktorSicherheit_BAV() {
            return gewichtungsfaktorSicherheit_BAV;
        }
        public decimal GewichtungsfaktorSicherheit_BAV
        {
            get { return getGewichtungsfaktorSicherheit_BAV(); }
            set { setGewichtungsfaktorSicherheit_BAV(value); }
        }
        decimal gewichtungsfaktorBruttorendite_BAV = DEFAULTGEWICHTUNGRENDITE;
        public void setGewichtungsfaktorBruttorendite_BAV(decimal value) {
            decimal original = this.gewichtungsfaktorBruttorendite_BAV;
            this.gewichtungsfaktorBruttorendite_BAV = value;
            this.setDirty(original != this.gewichtungsfaktorBruttorendite_BAV);
        }
        public decimal getGewichtungsfaktorBruttorendite_BAV() {
            return gewichtungsfaktorBruttorendite_BAV;
        }
        public decimal GewichtungsfaktorBruttorendite_BAV
        {
            get { return getGewichtungsfaktorBruttorendite_BAV(); }
            set { setGewichtungsfaktorBruttorendite_BAV(value); }
        }
        decimal gewichtungsfaktorTransparenz_BAV = DEFAULTGEWICHTUNGTRANSPARENZ;
        public void setGewichtungsfaktorTransparenz_BAV(decimal value) {
            decimal original = this.gewichtungsfaktorTransparenz_BAV;
            this.gewichtungsfaktorTransparenz_BAV = value;
            this.setDirty(original != this.gewichtungsfaktorTransparenz_BAV);
        }
        public decimal getGewichtungsfaktorTransparenz_BAV() {
            return gewichtungsfaktorTransparenz_BAV;
        }
        public decimal GewichtungsfaktorTransparenz_BAV
        {
            get { return getGewichtungsfaktorTransparenz_BAV(); }
            set { setGewichtungsfaktorTransparenz_BAV(value); }
        }
        /// <summary>
        /// This is the number of tariffs shown, and it defaults to 10.
        /// </summary>
        int anzahlTarife = 10;
        /// <summary>
        /// Unlike the other setters, this one raises the dirty flag on every call, even when the
        /// count does not change. The value is stored without a range check, so zero or negative
        /// counts are accepted.
        /// </summary>
        public void setAnzahlTarife(int value) {
            this.anzahlTarife = value;
            this.setDirty(true);
        }
        /// <summary>
        /// The getter returns the stored count unchanged, including any zero or negative value set
        /// earlier.
        /// </summary>
        public int getAnzahlTarife() {
            return anzahlTarife;
        }

        public int AnzahlTarife
        {
            get { return getAnzahlTarife(); }
            set { setAnzahlTarife(value); }
        }

        /// <summary>
        /// There is nothing to release, so cleanup has no work to do.
        /// </summary>
        protected override void cleanUp()
        {
        }

        /// <summary>
        /// Returns the rating date configured for the given pension type. The calculation date from
        /// the application context is the fallback, and it is returned unchanged for any type the
        /// switch does not list.
        /// </summary>
        public DateTimeJN getStandRating(Rententyp rententyp)
        {
            // The calculation date is read on every call, even when a configured date replaces it.
            DateTimeJN ret = AppContextProvider.getApplicationContext().getBerechnungsdatum();
            // The switch only overwrites ret for the four listed types. Any other value returns
            // the calculation date read above.
            switch (rententyp)
            {
                case Rententyp.BASISRENTE:
                    // ConfigManager.getInstance() is looked up again on each call, so a changed
                    // configured date is picked up at the next call and not cached here.
                    ret = Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getStandRatingDatenBasisrente();
                    break;
                case Rententyp.RIESTERRENTE:
                    ret = Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getStandRatingDatenRiester();
                    break;
                case Rententyp.PRIVATRENTE:
                    ret = Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getStandRatingDatenPrivat();
                    break;
                case Rententyp.BASISBASISBASIS: // BAV
                    // The BASISBASISBASIS case reads the BAV rating date. This is the same type
                    // that the weighting methods map to the _BAV fields.
                    ret = Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getStandRatingDatenBAV();
                    break;
            }
            return ret;
        }

        #region getter und setter Gewichtung
        /// <summary>
        /// Returns 0 for a pension type the switch does not list. The same applies to the other
        /// per-type getters below.
        /// </summary>
        public decimal getGewichtungsfaktorFlexibilitaet(Rententyp rententyp)
        {
            // new decimal(0) is the value 0. It remains the result when the switch matches no
            // case.
            decimal ret = new decimal(0);


            // Each case calls the matching get method instead of reading the field directly. The
            // result is the same as with the properties.
            switch (rententyp)
            {
                case Rententyp.BASISRENTE:
                    ret = getGewichtungsfaktorFlexibilitaet_Basisrente();
                    break;
                case Rententyp.RIESTERRENTE:
                    ret = getGewichtungsfaktorFlexibilitaet_Riester();
                    break;
                case Rententyp.PRIVATRENTE:
                    ret = getGewichtungsfaktorFlexibilitaet_PrivateRente();
                    break;
                case Rententyp.BASISBASISBASIS: // BAV
                    ret = getGewichtungsfaktorFlexibilitaet_BAV();
                    break;
            }
            return ret;
        }

        public decimal getGewichtungsfaktorSicherheit(Rententyp rententyp)
        {
            decimal ret = new decimal(0);

            // This has the same shape as the flexibility getter: four listed types, and 0 for
            // anything else.
            switch (rententyp)
            {
                case Rententyp.BASISRENTE:
                    ret = getGewichtungsfaktorSicherheit_Basisrente();
                    break;
                case Rententyp.RIESTERRENTE:
                    ret = getGewichtungsfaktorSicherheit_Riester();
                    break;
                case Rententyp.PRIVATRENTE:
                    ret = getGewichtungsfaktorSicherheit_PrivateRente();
                    break;
                case Rententyp.BASISBASISBASIS: // BAV
                    ret = getGewichtungsfaktorSicherheit_BAV();
                    break;
            }
            return ret;
        }

        public decimal getGewichtungsfaktorBruttorendite(Rententyp rententyp)
        {
            decimal ret = new decimal(0);

            // For example, RIESTERRENTE returns gewichtungsfaktorBruttorendite_Riester, which is
            // 0.3 until it is changed.
            switch (rententyp)
            {
                case Rententyp.BASISRENTE:
                    ret = getGewichtungsfaktorBruttorendite_Basisrente();
                    break;
                case Rententyp.RIESTERRENTE:
                    ret = getGewichtungsfaktorBruttorendite_Riester();
                    break;
                case Rententyp.PRIVATRENTE:
                    ret = getGewichtungsfaktorBruttorendite_PrivateRente();
                    break;
                case Rententyp.BASISBASISBASIS: // BAV
                    ret = getGewichtungsfaktorBruttorendite_BAV();
                    break;
            }
            return ret;
        }

        public decimal getGewichtungsfaktorTransparenz(Rententyp rententyp)
        {
            decimal ret = new decimal(0);

            // This follows the same dispatch as the other three getters, so getSummeGewichtung
            // always combines fields of a single pension type.
            switch (rententyp)
            {
                case Rententyp.BASISRENTE:
                    ret = getGewichtungsfaktorTransparenz_Basisrente();
                    break;
                case Rententyp.RIESTERRENTE:
                    ret = getGewichtungsfaktorTransparenz_Riester();
                    break;
                case Rententyp.PRIVATRENTE:
                    ret = getGewichtungsfaktorTransparenz_PrivateRente();
                    break;
                case Rententyp.BASISBASISBASIS: // BAV
                    ret = getGewichtungsfaktorTransparenz_BAV();
                    break;
            }
            return ret;
        }

        /// <summary>
        /// A pension type the switch does not list is ignored, and nothing is stored or marked
        /// dirty. The same applies to the other per-type setters below.
        /// </summary>
        public void setGewichtungsfaktorSicherheit(decimal gewichtungsfaktor, Rententyp rententyp)
        {

            // Each case delegates to the field setter, so the per-field change check and its
            // setDirty call apply. Setting the Riester value to its current value passes false.
            switch (rententyp)
            {
                case Rententyp.BASISRENTE:
                    setGewichtungsfaktorSicherheit_Basisrente(gewichtungsfaktor);
                    break;
                case Rententyp.RIESTERRENTE:
                    setGewichtungsfaktorSicherheit_Riester(gewichtungsfaktor);

                    break;
                case Rententyp.PRIVATRENTE:
                    setGewichtungsfaktorSicherheit_PrivateRente(gewichtungsfaktor);

                    break;
                case Rententyp.BASISBASISBASIS: // BAV
                    setGewichtungsfaktorSicherheit_BAV(gewichtungsfaktor);

                    break;
            }
        }

        /// <summary>
        /// Setzt die Gewichtungsfaktoren für alle Rententypen
        /// </summary>
        /// <param name="gewichtungsfaktor"></param>
        public void setGewichtungsfaktorSicherheit(decimal gewichtungsfaktor)
        {
                    // Every factor goes through its setter, as in the per-type method above.
                    setGewichtungsfaktorSicherheit_Basisrente(gewichtungsfaktor);
                    // The four setters run in sequence, and each compares against its own field.
                    // If only the Basisrente value differed beforehand, only the first call passes
                    // true to setDirty.
                    setGewichtungsfaktorSicherheit_Riester(gewichtungsfaktor);
                    setGewichtungsfaktorSicherheit_PrivateRente(gewichtungsfaktor);
                    setGewichtungsfaktorSicherheit_BAV(gewichtungsfaktor);
            
        }


        /// <summary>
        /// Only the gross-yield field of the selected type is written. The other three weightings
        /// of that type keep their values, so the sum can move away from 1.0.
        /// </summary>
        public void setGewichtungsfaktorBruttorendite(decimal gewichtungsfaktor, Rententyp rententyp)
        {

            switch (rententyp)
            {
                case Rententyp.BASISRENTE:
                    setGewichtungsfaktorBruttorendite_Basisrente(gewichtungsfaktor);
                    break;
                case Rententyp.RIESTERRENTE:
                    setGewichtungsfaktorBruttorendite_Riester(gewichtungsfaktor);

                    break;
                case Rententyp.PRIVATRENTE:
                    setGewichtungsfaktorBruttorendite_PrivateRente(gewichtungsfaktor);

                    break;
                case Rententyp.BASISBASISBASIS: // BAV
                    setGewichtungsfaktorBruttorendite_BAV(gewichtungsfaktor);

                    break;
            }
        }

        /// <summary>
        /// The same factor is written into all four pension types. For example, 0.5 sets each
        /// gross-yield field to 0.5, and with the other defaults each type then sums to 1.2.
        /// </summary>
        public void setGewichtungsfaktorBruttorendite(decimal gewichtungsfaktor)
        {
                    // Every factor goes through its setter, as in the per-type method above.
                    setGewichtungsfaktorBruttorendite_Basisrente(gewichtungsfaktor);
                    setGewichtungsfaktorBruttorendite_Riester(gewichtungsfaktor);
                    setGewichtungsfaktorBruttorendite_PrivateRente(gewichtungsfaktor);
                    setGewichtungsfaktorBruttorendite_BAV(gewichtungsfaktor);
            
        }

        /// <summary>
        /// This uses the same switch as the other per-type setters. An unlisted pension type stores
        /// nothing.
        /// </summary>
        public void setGewichtungsfaktorTransparenz(decimal gewichtungsfaktor, Rententyp rententyp)
        {

            switch (rententyp)
            {
                case Rententyp.BASISRENTE:
                    setGewichtungsfaktorTransparenz_Basisrente(gewichtungsfaktor);
                    break;
                case Rententyp.RIESTERRENTE:
                    setGewichtungsfaktorTransparenz_Riester(gewichtungsfaktor);

                    break;
                case Rententyp.PRIVATRENTE:
                    setGewichtungsfaktorTransparenz_PrivateRente(gewichtungsfaktor);

                    break;
                case Rententyp.BASISBASISBASIS: // BAV
                    setGewichtungsfaktorTransparenz_BAV(gewichtungsfaktor);

                    break;
            }
        }

        /// <summary>
        /// After this call all four transparency fields hold the same value, whatever they held
        /// before.
        /// </summary>
        public void setGewichtungsfaktorTransparenz(decimal gewichtungsfaktor)
        {
                    // Every factor goes through its setter, as in the per-type method above.
                    setGewichtungsfaktorTransparenz_Basisrente(gewichtungsfaktor);
                    setGewichtungsfaktorTransparenz_Riester(gewichtungsfaktor);
                    setGewichtungsfaktorTransparenz_PrivateRente(gewichtungsfaktor);
                    setGewichtungsfaktorTransparenz_BAV(gewichtungsfaktor);
            
        }

        /// <summary>
        /// Only the flexibility field of the selected type changes. Callers that need a valid set
        /// must adjust another factor of that type too.
        /// </summary>
        public void setGewichtungsfaktorFlexibilitaet(decimal gewichtungsfaktor, Rententyp rententyp)
        {
            switch (rententyp)
            {
                case Rententyp.BASISRENTE:
                    setGewichtungsfaktorFlexibilitaet_Basisrente(gewichtungsfaktor);
                    break;
                case Rententyp.RIESTERRENTE:
                    setGewichtungsfaktorFlexibilitaet_Riester(gewichtungsfaktor);

                    break;
                case Rententyp.PRIVATRENTE:
                    setGewichtungsfaktorFlexibilitaet_PrivateRente(gewichtungsfaktor);

                    break;
                case Rententyp.BASISBASISBASIS: // BAV
                    setGewichtungsfaktorFlexibilitaet_BAV(gewichtungsfaktor);

                    break;
            }
        }

        /// <summary>
        /// For example, passing 0.25 leaves default fields unchanged, so each setter passes false
        /// to setDirty for those types.
        /// </summary>
        public void setGewichtungsfaktorFlexibilitaet(decimal gewichtungsfaktor)
        {
             // Every factor goes through its setter, as in the per-type method above.
             setGewichtungsfaktorFlexibilitaet_Basisrente(gewichtungsfaktor);
             setGewichtungsfaktorFlexibilitaet_Riester(gewichtungsfaktor);
             setGewichtungsfaktorFlexibilitaet_PrivateRente(gewichtungsfaktor);
             setGewichtungsfaktorFlexibilitaet_BAV(gewichtungsfaktor);
            
        }
        #endregion


        #region MethodenSummeGewichtung

        /// <summary>
        /// Adds the four weighting factors of one pension type. For any type not handled by the
        /// switches, each getter returns 0, so the sum is 0.
        /// </summary>
        public decimal getSummeGewichtung(Rententyp rententyp)
        {
            // Decimal addition of these factors is exact. If Riester security is set to 0.5 and
            // the rest keep their defaults, the sum is 0.5 + 0.3 + 0.25 + 0.1 = 1.15.
            return getGewichtungsfaktorSicherheit(rententyp) + getGewichtungsfaktorBruttorendite(rententyp) + getGewichtungsfaktorFlexibilitaet(rententyp) + getGewichtungsfaktorTransparenz(rententyp);
        }

        /// <summary>
        /// Validity is checked per pension type only. One type can pass while another fails.
        /// </summary>
        public bool isGewichtungValid(Rententyp rententyp)
        {
            // This is an exact decimal comparison with no tolerance. The defaults give 0.35 + 0.3
            // + 0.25 + 0.1 = 1.00, which passes. A set such as 0.33 + 0.33 + 0.33 + 0.01 also
            // passes, but 0.333 + 0.333 + 0.333 + 0.0 = 0.999 fails.
            return (getSummeGewichtung(rententyp) == 1.0m);
        }

        /// <summary>
        /// Resets one pension type to the class defaults, which are the same values used to
        /// initialise the fields. Afterwards isGewichtungValid holds for that type, because the
        /// defaults sum to exactly 1.0.
        /// </summary>
        public void setDefaultGewichtung(Rententyp rententyp)
        {
            // The four per-type setters run first and each handles dirty state for its own field.
            // For a pension type that the switches do not list, none of them stores anything, yet
            // the setDirty(true) below still runs.
            setGewichtungsfaktorBruttorendite(DEFAULTGEWICHTUNGRENDITE, rententyp);
            setGewichtungsfaktorSicherheit(DEFAULTGEWICHTUNGSICHERHEIT, rententyp);
            setGewichtungsfaktorFlexibilitaet(DEFAULTGEWICHTUNGFLEXIBILITAET, rententyp);
            setGewichtungsfaktorTransparenz(DEFAULTGEWICHTUNGTRANSPARENZ, rententyp);

            // The dirty flag is raised even when the weightings already held the default values,
            // so calling a reset always marks the object as changed.
            setDirty(true);
        }
        #endregion

        
        /// <summary>
        /// The field initialisers above use these too, so a freshly created object and a reset
        /// one agree. They must sum to exactly 1.0, or the weighting would be invalid.
        /// </summary>
        private const decimal DEFAULTGEWICHTUNGRENDITE = 0.3m;
        /// <summary>
        /// If one constant changes without another changing to match, the defaults stop summing to
        /// 1.0. Raising this value to 0.3, for example, gives 1.05, and then both new objects and
        /// setDefaultGewichtung fail isGewichtungValid.
        /// </summary>
        private const decimal DEFAULTGEWICHTUNGFLEXIBILITAET = 0.25m;
        private const decimal DEFAULTGEWICHTUNGSICHERHEIT = 0.35m;
        private const decimal DEFAULTGEWICHTUNGTRANSPARENZ = 0.1m;

    }
}
