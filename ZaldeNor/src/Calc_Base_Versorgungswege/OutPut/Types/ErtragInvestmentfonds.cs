namespace ZaldeNor.Calc_Base_Versorgungswege.OutPut.Types
{
	/// <summary>
	///
	/// </summary>
	public class ErtragInvestmentfonds
	{
        /// <summary>
        ///
        /// </summary>
        private int jahr;

        /// <summary>
        ///
        /// </summary>
        private decimal ertragsZuwachs;

        /// <summary>
        ///
        /// </summary>
        private decimal ertragSofortSteuerabschlag;

        /// <summary>
        ///
        /// </summary>
        private decimal sofortSteuerabschlag;

        /// <summary>
        ///
        /// </summary>
        private decimal ertragThesauriert;

        /// <summary>
        ///
        /// </summary>
        private decimal ertragWertsteigerung;

        /// <summary>
        ///
        /// </summary>
        private decimal ertragThesauriertOhneBestand2008;

        /// <summary>
        ///
        /// </summary>
        private decimal vorabpauschale;

        /// <summary>
        ///
        /// </summary>
        private decimal steuerVorabpauschale;

        /// <summary>
        ///
        /// </summary>
        private decimal hochrechnungSteuerVorabpauschale;

        /// <summary>
        ///
        /// </summary>
        private decimal ausgabeaufschlag;

        /// <summary>
        ///
        /// </summary>
        private decimal kapital;

		/// <summary>
		/// ErtragInvestmentfonds
		/// </summary>
		public ErtragInvestmentfonds ()
        {

		}

		/// <summary>
		/// ErtragInvestmentfonds
		/// </summary>
		/// <param name="jahr1"></param>
		public ErtragInvestmentfonds (int jahr1) : this()
        {
            // Chains to the empty constructor, so all amounts start at 0 and only the year is set.
            this.jahr = jahr1;
		}

		/// <summary>
		/// setJahr
		/// </summary>
		/// <param name="value"></param>
		public void setJahr (int value)
        {
			// The year is stored exactly as given, without any range check.
			this.jahr = value;
		}

		/// <summary>
		/// getJahr
		/// </summary>
		/// <returns></returns>
		public int getJahr ()
        {
			return jahr;
		}

		/// <summary>
		/// setErtragsZuwachs
		/// </summary>
		/// <param name="value"></param>
		public void setErtragsZuwachs (decimal value)
        {
            // All amount fields are plain stored values; this type computes nothing itself, and
            // the values are filled in by the caller.
            this.ertragsZuwachs = value;
		}

		/// <summary>
		/// getErtragsZuwachs
		/// </summary>
		/// <returns></returns>
		public decimal getErtragsZuwachs ()
        {
			return this.ertragsZuwachs;
		}

		/// <summary>
		/// setErtragSofortSteuerabschlag
		/// </summary>
		/// <param name="value"></param>
		public void setErtragSofortSteuerabschlag (decimal value)
        {
            this.ertragSofortSteuerabschlag = value;
		}

		/// <summary>
		/// getErtragSofortSteuerabschlag
		/// </summary>
		/// <returns></returns>
		public decimal getErtragSofortSteuerabschlag ()
        {
			return this.ertragSofortSteuerabschlag;
		}

		/// <summary>
		/// setSofortSteuerabschlag
		/// </summary>
		/// <param name="value"></param>
		public void setSofortSteuerabschlag (decimal value)
        {
            this.sofortSteuerabschlag = value;
		}

		/// <summary>
		/// getSofortSteuerabschlag
		/// </summary>
		/// <returns></returns>
		public decimal getSofortSteuerabschlag ()
        {
			return this.sofortSteuerabschlag;
		}

		/// <summary>
		/// setErtragThesauriert
		/// </summary>
		/// <param name="value"></param>
		public void setErtragThesauriert (decimal value)
        {
            this.ertragThesauriert = value;
		}

		/// <summary>
		/// getErtragThesauriert
		/// </summary>
		/// <returns></returns>
		public decimal getErtragThesauriert ()
        {
			return this.ertragThesauriert;
		}

		/// <summary>
		/// setErtragWertsteigerung
		/// </summary>
		/// <param name="value"></param>
		public void setErtragWertsteigerung (decimal value)
        {
            this.ertragWertsteigerung = value;
		}

		/// <summary>
		/// getErtragWertsteigerung
		/// </summary>
		/// <returns></returns>
		public decimal getErtragWertsteigerung ()
        {
			return this.ertragWertsteigerung;
		}

		/// <summary>
		/// setErtragThesauriertOhneBestand2008
		/// </summary>
		/// <param name="value"></param>
		public void setErtragThesauriertOhneBestand2008 (decimal value)
        {
            // Stored separately from ertragThesauriert; the class does not tie the two values
            // together.
            this.ertragThesauriertOhneBestand2008 = value;
		}

		/// <summary>
		/// getErtragThesauriertOhneBestand2008
		/// </summary>
		/// <returns></returns>
		public decimal getErtragThesauriertOhneBestand2008 ()
        {
			return this.ertragThesauriertOhneBestand2008;
		}

		/// <summary>
		/// setVorabpauschale
		/// </summary>
		/// <param name="value"></param>
		public void setVorabpauschale (decimal value)
        {
            this.vorabpauschale = value;
		}

		/// <summary>
		/// getVorabpauschale
		/// </summary>
		/// <returns></returns>
		public decimal getVorabpauschale ()
        {
			return this.vorabpauschale;
		}

		/// <summary>
		/// setSteuerVorabpauschale
		/// </summary>
		/// <param name="value"></param>
		public void setSteuerVorabpauschale (decimal value)
        {
            this.steuerVorabpauschale = value;
		}

		/// <summary>
		/// getSteuerVorabpauschale
		/// </summary>
		/// <returns></returns>
		public decimal getSteuerVorabpauschale ()
        {
			return this.steuerVorabpauschale;
		}

		/// <summary>
		/// setHochrechnungSteuerVorabpauschale
		/// </summary>
		/// <param name="value"></param>
		public void setHochrechnungSteuerVorabpauschale (decimal value)
        {
            // Stored separately from steuerVorabpauschale; the relationship between the two is set
            // by the caller.
            this.hochrechnungSteuerVorabpauschale = value;
		}

		/// <summary>
		/// getHochrechnungSteuerVorabpauschale
		/// </summary>
		/// <returns></returns>
		public decimal getHochrechnungSteuerVorabpauschale ()
        {
			return this.hochrechnungSteuerVorabpauschale;
		}

		/// <summary>
		/// setAusgabeaufschlag
		/// </summary>
		/// <param name="value"></param>
		public void setAusgabeaufschlag (decimal value)
        {
            this.ausgabeaufschlag = value;
		}

		/// <summary>
		/// getAusgabeaufschlag
		/// </summary>
		/// <returns></returns>
		public decimal getAusgabeaufschlag ()
        {
			return this.ausgabeaufschlag;
		}

		/// <summary>
		/// setKapital
		/// </summary>
		/// <param name="value"></param>
		public void setKapital (decimal value)
        {
            // The capital value is kept together with the yields of the same year; it defaults to
            // 0.
            this.kapital = value;
		}

		/// <summary>
		/// getKapital
		/// </summary>
		/// <returns></returns>
		public decimal getKapital ()
        {
			return kapital;
		}
	}
}
