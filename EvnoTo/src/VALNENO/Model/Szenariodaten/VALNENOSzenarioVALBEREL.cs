/*
 * Keeps the VALBEREL employee groups of a scenario and turns one employee into a customer for
 * calculation. createKundeVALBEREL first runs the inherited createKunde. It then writes the
 * employee's VALBEREL values, together with the group's growth rate and calculation system, onto
 * the first VALBEREL tariff object of that customer. The find methods look up a group by its GUID
 * and an employee within a given group, returning null when nothing matches.
 */
using System;
using EvnoTo.VALNENO.Service.Input;
using Common_Base_Calc.Util;
using EvnoTo.Service.Input;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Types;
using Common_Core.Model.Kundendaten;
using Tool_Core.VALNENO.Model.Szenariodaten;
using EvnoTo.Model.SzenarioDaten.BAVGR;
using Common_Base.Config;
using EvnoTo.Model.Basic;
using Tool_Core.VALNENO.Service.Input;
using Tool_Core.VALNENO.Model.Interfaces;
using EvraRia.Util;
using EvnoTo.Common;

/**
 * Main Model class - contains all informations for a BAV-calculation, input and output.
 */
namespace EvnoTo.VALNENO.Model.Szenariodaten
{
	/// <summary>
	/// Scenario whose groups are MitarbeitergruppeVALBEREL. The group list starts empty, and the
	/// two folder strings start null until set.
	/// </summary>
	public class VALNENOSzenarioVALBEREL : VALNENOSzenario
	{
		private IListJN<MitarbeitergruppeVALBEREL> mitarbeitergruppen;
		private string currentFolderUmsetzungAngebot;
		private string currentFolderKampagneAngebot;
		
		public VALNENOSzenarioVALBEREL():base()
		{
			mitarbeitergruppen = new ListJN<MitarbeitergruppeVALBEREL>();
		}
		
		/// <summary>
		/// Builds the standard customer, then copies the VALBEREL fields onto the first tariff object of
		/// the scenario. The cast assumes createKunde produced a BAVGRSzenarioCL.
		/// </summary>
		public static Kunde createKundeVALBEREL(MitarbeiterVALBEREL mitarbeiter, Rententyp rententyp, bool isDatenuebernahme, MitarbeitergruppeVALBEREL mitarbeitergruppe)
		{
			Kunde kunde1 = createKunde(mitarbeiter, rententyp, isDatenuebernahme); //stdBAV
			kunde1.getInteressent().setNationalitaet(mitarbeiter.getNationalitaet());

			// This is a direct cast: a scenario of any other type throws InvalidCastException
			// here, after the nationality is set but before any tariff value is copied.
			BAVGRSzenarioCL szenarioVALBEREL = (BAVGRSzenarioCL)kunde1.getSzenario();
			TarifObjectVALBEREL privatrenteVALBEREL = szenarioVALBEREL.getPersonBAVGRCLVI().getTarifObjectVALBEREL1();
			// The stored guarantee period goes over as it is; getValideRentengarantiezeit is not
			// called here, so no cap applies at this point.
			privatrenteVALBEREL.setRentengarantiezeit(mitarbeiter.getRentengarantiezeit());
			privatrenteVALBEREL.setBeitragsBefreiungBU(mitarbeiter.isBeitragsBefreiungBU());
			privatrenteVALBEREL.setVersicherungsbeginn(mitarbeiter.getVersicherungsbeginn());
			// The stored dynamic is copied as it is too, so a BBG entry arrives at the tariff as
			// 0.0175.
			privatrenteVALBEREL.setBeitragsDynamik(mitarbeiter.getBeitragsDynamik());
			privatrenteVALBEREL.setProduktVariante(mitarbeiter.getProduktVariante());
		
			// The group keeps percent and the tariff takes a fraction, so the default 6 becomes
			// 0.06. The division is done in double before the cast to decimal.
			privatrenteVALBEREL.getWertentwicklung().setWertentwicklungAllgemeinOhneChange((decimal)(mitarbeitergruppe.getWertentwicklungGNB()/100.0)); 
			privatrenteVALBEREL.setPartsurrender(mitarbeitergruppe.getBerechnungssystemGNB());		
			
			//map VALBEREL - parameters
			ParametersBU_Mapper.MapParameter(mitarbeiter, privatrenteVALBEREL);
			
			return kunde1;
		}
		

		/*******************************************/
		/* Getter und setter */
		/*******************************************/
		
		public void setMitarbeitergruppen(IListJN<MitarbeitergruppeVALBEREL> value)
		{
			mitarbeitergruppen = value;
		}

		public IListJN<MitarbeitergruppeVALBEREL> getMitarbeitergruppen()
		{
			return mitarbeitergruppen;
		}		

		public MitarbeitergruppeVALBEREL findGroupVALBEREL(string guid)
		{
			foreach (MitarbeitergruppeVALBEREL group in mitarbeitergruppen)
			{
				// String.CompareTo is a culture-aware comparison. The first group that compares
				// equal is returned, and null if none does.
				if (group.getGuid().CompareTo(guid) == 0)
				{
					return group;
				}
			}
			return null;
		}
		
		public MitarbeiterVALBEREL findMitarbeiterVALBEREL(MitarbeitergruppeVALBEREL mitarbeitergruppe, string mitarbeiterGUID)
		{
			foreach (MitarbeiterVALBEREL mitarbeiter in mitarbeitergruppe.getMitarbeiter())
			{
				// Uses Equals, an ordinal match, unlike the culture-aware group search. The first
				// employee that matches is returned.
				if (mitarbeiter.getGuid().Equals(mitarbeiterGUID))
				{
					return mitarbeiter;
				}
			}
			return null;
		}
		
		public string getCurrentFolderKampagneAngebot()
		{
			return currentFolderKampagneAngebot;
		}

		public void setCurrentFolderKampagneAngebot(string value)
		{
			currentFolderKampagneAngebot = value;
		}
		
		public string getCurrentFolderUmsetzungAngebot()
		{
			return currentFolderUmsetzungAngebot;
		}

		public void setCurrentFolderUmsetzungAngebot(string value)
		{
			currentFolderUmsetzungAngebot = value;
		}

		public ListJN<MitarbeitergruppeVALBEREL> MitarbeitergruppenVALBEREL
		{
			get
			{
				// The cast holds while the list is a ListJN, as the constructor and this
				// property's setter provide. A different IListJN given to setMitarbeitergruppen
				// would make this getter throw InvalidCastException.
				return (ListJN<MitarbeitergruppeVALBEREL>)getMitarbeitergruppen();
			}
			set
			{ 
				setMitarbeitergruppen(value);
			}
		}
	}
}
