/*
 * Holds the parameter objects for one calculation: pension products, capital products, asset
 * allocation, WohnRiester and Nettoaufwand. Each property forwards to a get/set pair, and each
 * setter swaps the stored reference and calls doDataChangedEvent only when the new reference
 * differs from the old one. setRenditen and getRenditen move the pension and capital parameters in
 * and out of a Renditen object together. setRenditen decides whether to raise the change event by
 * comparing field contents through CompareFieldsJN, not by comparing references.
 */
using AssetAllocations = Common_Core.Model.Basisdaten.AssetAllocations;
using Common_Core.Basisklassen;
using EvraRia.Collection;

namespace Common_Core.Model.Kundendaten
{
	using Common_Core.Model.Basisdaten;
	using EvraRia.Util;

	/// <summary>
	/// Berechnungsparameter
	/// </summary>
    [System.Serializable()]
	public class Berechnungsparameter : AbstractBaseObject
	{
		private RentenprodukteParameter rentenprodukteParameter;
		public RentenprodukteParameter RentenprodukteParameter {get {return getRentenprodukteParameter();} set {setRentenprodukteParameter(value);}}

		/// <summary>
		/// Einmalanlage
		/// </summary>
		private KapitalprodukteParameter kapitalprodukteParameter;
        public KapitalprodukteParameter KapitalprodukteParameter { get { return getKapitalprodukteParameter(); } set { setKapitalprodukteParameter(value); } }
        public AssetAllocations.AssetAllocation AssetAllocation { get { return getAssetAllocation(); } set { setAssetAllocation(value); } }

        private AssetAllocations.AssetAllocation assetAllocation;

        private WohnRiesterParameter wohnRiester;
		/// <summary>
		/// WohnRiester
		/// </summary>
        public WohnRiesterParameter WohnRiester { get { return getWohnRiester(); } set { setWohnRiester(value); } }

        private NettoaufwandParameter nettoaufwand;
        /// <summary>
        /// Netttoaufwand
        /// </summary>
        public NettoaufwandParameter Nettoaufwand { get { return getNettoaufwand(); } set { setNettoaufwand(value); } }
		/// <summary>
		/// initialisierung - setzt Default-Werte
		/// </summary>
		public Berechnungsparameter() : base()
		{
			// The first three fields are assigned directly, so filling them here does not call
			// doDataChangedEvent.
			this.rentenprodukteParameter = new RentenprodukteParameter();

			this.kapitalprodukteParameter = new KapitalprodukteParameter();

            this.assetAllocation = new AssetAllocations.AssetAllocation();
			// These two go through their setters. The old field is still null, so each call counts
			// as a change and calls doDataChangedEvent during construction.
			setWohnRiester(new WohnRiesterParameter());
			setNettoaufwand(new NettoaufwandParameter());
		}
       
		
		/// <summary>
		/// setRentenprodukteParameter
		/// </summary>
		/// <param name="rentenprodukteParameter"></param>
		public void setRentenprodukteParameter(RentenprodukteParameter value)
		{
			RentenprodukteParameter o = this.rentenprodukteParameter;
			this.rentenprodukteParameter = value;

			// This compares references, not contents. Passing the same instance again raises no
			// event. Passing a distinct object with identical values raises one. Passing null
			// after a set value also raises one.
			if (o != this.rentenprodukteParameter) doDataChangedEvent();
		}
		/// <summary>
		/// getRentenprodukteParameter
		/// </summary>
		/// <returns></returns>
		public RentenprodukteParameter getRentenprodukteParameter()
		{
            return this.rentenprodukteParameter;
		}
		/// <summary>
		/// setKapitalprodukteParameter
		/// </summary>
		/// <param name="kapitalprodukteParameter"></param>
		public void setKapitalprodukteParameter(KapitalprodukteParameter value)
		{
			KapitalprodukteParameter o = this.kapitalprodukteParameter;
			this.kapitalprodukteParameter = value;
			
			// Same reference check as setRentenprodukteParameter.
			if (o != this.kapitalprodukteParameter) doDataChangedEvent();
		}
		/// <summary>
		/// getKapitalprodukteParameter
		/// </summary>
		/// <returns></returns>
		public KapitalprodukteParameter getKapitalprodukteParameter()
		{
			return this.kapitalprodukteParameter;
		}

        /// <summary>
        /// setAssetAllocations
        /// </summary>
        /// <param name="assetAllocation"></param>
        public void setAssetAllocation(AssetAllocations.AssetAllocation value)
        {
            AssetAllocations.AssetAllocation o = this.assetAllocation;
            this.assetAllocation = value;

            // Same reference check as the other setters. Null is accepted and stored.
            if (o != this.assetAllocation) doDataChangedEvent();
        }
        /// <summary>
        /// getAssetAllocations
        /// </summary>
        /// <returns></returns>
        public AssetAllocations.AssetAllocation getAssetAllocation()
        {
            return this.assetAllocation;
        }

		/// <summary>
		/// setWohnRiester
		/// </summary>
		/// <param name="wohnRiester"></param>
		public void setWohnRiester(WohnRiesterParameter value)
		{
			WohnRiesterParameter o = this.wohnRiester;
			this.wohnRiester = value;
			
			// Same reference check; the constructor's call lands here with a null old value.
			if (o != this.wohnRiester) doDataChangedEvent();
		}
		/// <summary>
		/// getWohnRiester
		/// </summary>
		/// <returns></returns>
		public WohnRiesterParameter getWohnRiester()
		{
			return this.wohnRiester;
		}
        /// <summary>
        /// setNettoaufwand
        /// </summary>
        /// <param name="nettoaufwand"></param>
        public void setNettoaufwand(NettoaufwandParameter value)
        {
            // Same pattern, written without the this prefix.
            NettoaufwandParameter o = nettoaufwand;
            nettoaufwand = value;

            if (o != nettoaufwand) doDataChangedEvent();
        }
        /// <summary>
        /// getNettoaufwand
        /// </summary>
        /// <returns></returns>
        public NettoaufwandParameter getNettoaufwand()
        {
            return nettoaufwand;
        }


		/// <summary>
		/// setRenditen - setzt die Renditen
		/// </summary>
		/// <param name="value"></param>
		public void  setRenditen(Renditen value) 
		{
			// The old references are kept before overwriting, because the content comparison below
			// needs both the old and the new objects.
			RentenprodukteParameter rentenprodukteParameterOld = this.rentenprodukteParameter;
			KapitalprodukteParameter kapitalprodukteParameterOld = this.kapitalprodukteParameter;
			
			// value is dereferenced without a check, so a null Renditen throws a
			// NullReferenceException before either field changes.
			this.rentenprodukteParameter = value.getRentenprodukteParameter();
			this.kapitalprodukteParameter = value.getKapitalprodukteParameter();
			
			// One event is raised if either pair differs in content. Because of the short-circuit,
			// the pension comparison is skipped when the capital parameters already differ.
			// Objects that are distinct but field-equal raise nothing, unlike the plain setters.
			if (CompareFieldsJN.compareFields(kapitalprodukteParameterOld, this.kapitalprodukteParameter) == false ||
                CompareFieldsJN.compareFields(rentenprodukteParameterOld, this.rentenprodukteParameter) == false)
				doDataChangedEvent();
		}
		/// <summary>
		/// getRenditen
		/// </summary>
		/// <returns></returns>
		public Renditen getRenditen() 
		{
			// A new Renditen is built on every call from the current field references, so each
			// caller gets its own wrapper.
			Renditen renditen = new Renditen();
			renditen.setRentenprodukteParameter(this.getRentenprodukteParameter());
			// The object is filled through its setters with the current getters' results,
			// including null if a field was set to null.
			renditen.setKapitalprodukteParameter(this.getKapitalprodukteParameter());
			return renditen;
		}
		/// <summary>
		/// cleanUp
		/// </summary>
		override protected void cleanUp()
		{
		}
	}
}
