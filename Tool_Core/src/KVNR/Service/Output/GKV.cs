namespace Tool_Core.KVNR.Service.Output
{
    using Common_Core.Util;
	using Tool_Core.KVNR.Service;
	
	/// <summary>
	/// Holds yearly GKV results of one situation; callers divide by 12 for monthly values.
	/// </summary>
	public class GKV
	{

			#region Eigenschaften
			private decimal beitragGesamt;
			
			private decimal gesamtBeitrag_Kinderoption;
			
			private decimal beitrag;
			
			private decimal arbeitgeberanteil;
			
			private decimal gesamtbeitrag_OhneArbeitgeber;
			#endregion

			#region Methoden

			/// <summary>
			/// Methode zum Setzen der Eigenschaft beitragGesamt. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
			/// </summary>
			/// <param name="value">Der beitragGesamt.</param> 
			public void setGesamtbeitrag_MitPrivaterZusatz(decimal value)
			{
			    // The field named beitragGesamt holds the total including the private
			    // supplementary insurance.
			    this.beitragGesamt = value;
			}
			
			/// <summary>
			/// Methode zum Abrufen der Eigenschaft beitragGesamt. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
			/// </summary> 
			/// <returns> Der beitragGesamt.</returns>   
			public decimal getGesamtbeitrag_MitPrivaterZusatz()
			{ 
			    return this.beitragGesamt;
			}

			/// <summary>
			/// Methode zum Setzen der Eigenschaft beitrag. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
			/// </summary>
			/// <param name="value">Der beitrag.</param> 
			public void setBeitrag(decimal value)
			{
			    this.beitrag = value;
			}
			
			/// <summary>
			/// Methode zum Abrufen der Eigenschaft beitrag. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
			/// </summary> 
			/// <returns> Der beitrag.</returns>   
			public decimal getBeitrag()
			{ 
			    return this.beitrag;
			}
			
			/// <summary>
			/// Methode zum Setzen der Eigenschaft gesamtBeitrag_Kinderoption. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
			/// </summary>
			/// <param name="value">Der gesamtBeitrag_Kinderoption.</param> 
			public void setGesamtBeitrag_Kinderoption(decimal value)
			{
			    this.gesamtBeitrag_Kinderoption = value;
			}
			
			/// <summary>
			/// Methode zum Abrufen der Eigenschaft gesamtBeitrag_Kinderoption. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
			/// </summary> 
			/// <returns> Der gesamtBeitrag_Kinderoption.</returns>
		    public decimal getGesamtBeitrag_Kinderoption()
			{
			    return this.gesamtBeitrag_Kinderoption;
			}
			
			/// <summary>
			/// Methode zum Setzen der Eigenschaft arbeitgeberanteil. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
			/// </summary>
			/// <param name="value">Der arbeitgeberanteil.</param> 
			public void setArbeitgeberanteil(decimal value)
			{
			    this.arbeitgeberanteil = value;
			}
			
			/// <summary>
			/// Methode zum Abrufen der Eigenschaft arbeitgeberanteil. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
			/// </summary> 
			/// <returns> Der arbeitgeberanteil.</returns>  
			public decimal getArbeitgeberanteil()
			{ 
			    return this.arbeitgeberanteil;
			}
			
			/// <summary>
			/// Methode zum Setzen der Eigenschaft gesamtbeitrag_OhneArbeitgeber. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
			/// </summary>
			/// <param name="value">Der gesamtbeitrag_OhneArbeitgeber.</param> 
			public void setGesamtbeitrag_OhneArbeitgeber(decimal value)
			{
			    this.gesamtbeitrag_OhneArbeitgeber = value;
			}
			
			/// <summary>
			/// Methode zum Abrufen der Eigenschaft gesamtbeitrag_OhneArbeitgeber. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
			/// </summary> 
			/// <returns> Der gesamtbeitrag_OhneArbeitgeber.</returns>
		    public decimal getGesamtbeitrag_OhneArbeitgeber()
			{
			    return this.gesamtbeitrag_OhneArbeitgeber;
			}

			#endregion
	}
}
