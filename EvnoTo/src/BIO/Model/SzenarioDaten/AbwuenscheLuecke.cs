/*
 * Holds traffic-light ratings (Ampel) for each risk category and for three care levels, with one
 * list for the existing provision and one for after implementation, and rebuilds them lazily.
 * Every getter runs cleanUp. While the object is dirty, cleanUp resets all entries to Grau, asks
 * GRVService for the full and partial Erwerbsminderungsrente and the partial BU pension, and rates
 * each category from the scenario's points-based Eignung and the size of its open gap. Several
 * categories are rated only when the current program identifier is "BIO", and age and occupation
 * rules then force single categories back to Grau.
 */
using System;
using EvnoTo.BIO.Types.Enum;
using ZaldeNor.GRV.Input;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using Common_Core.Basisklassen;
using Common_Core.Model.Adapter.GRV;
using Common_Core.Model.Adapter.GRV.Input;
using Common_Core.Model.Kundendaten;

namespace EvnoTo.BIO.Model.SzenarioDaten
{
	public class AbwuenscheLuecke : AbstractBaseObject
	{
		/// <summary>
		/// Indexed by risk category. initEignungen fills one entry per EnumRisikoKategorie value,
		/// and setStatusAbsicherungsluecke writes indices 0 to 7, so the enum needs at least eight
		/// values.
		/// </summary>
		private readonly IListJN<Ampel> eignungLueckeNachBestehenderVersorgung = new ListJN<Ampel>(Enum.GetValues(typeof(EnumRisikoKategorie)).Length);
		private readonly IListJN<Ampel> eignungLueckeNachUmsetzung = new ListJN<Ampel>(Enum.GetValues(typeof(EnumRisikoKategorie)).Length);
		/// <summary>
		/// One entry per care level, three in all. Only index 0 is ever rated; indices 1 and 2 keep
		/// the Grau set by initEignungen.
		/// </summary>
		private readonly IListJN<Ampel> eignungPflegestufenNachBestehenderVersorgung = new ListJN<Ampel>(3);
		private readonly IListJN<Ampel> eignungPflegestufenNachUmsetzung = new ListJN<Ampel>(3);

		/// <summary>
		/// Returns the entry with the highest numeric enum value, starting from Gruen, so the
		/// result is never below Gruen's value and an empty list gives Gruen. The Grau entries of
		/// unrated care levels take part in the comparison.
		/// </summary>
		private static Ampel getSchlechtesteAmpel(IListJN<Ampel> list)
		{
			Ampel ampel = Ampel.Gruen;
			for(int i = 0; i < list.size(); i++)
			{
				int value = (int) list.get(i);
				if(value > (int) ampel)
				{
					ampel = (Ampel) value;
				}
			}
			return ampel;
		}

		/// <summary>
		/// Returns the first of Gruen, Gelb, Rot, DunkelRot that either equals the prior rating or
		/// whose band covers offene/gewünschte (up to 0.2, 0.4, 0.6, above). For example, prior Rot
		/// with 300 open of 1,000 desired gives ratio 0.3 and Gelb, while prior Gelb with 900 of
		/// 1,000 stays Gelb. A Grau prior stays Grau, and desired cover of zero or less gives Gruen
		/// without dividing.
		/// </summary>
		public static Ampel getAmpel(Ampel bisherigeAmpel, decimal offeneAbsicherung, decimal gewAbsicherung)
		{
			Ampel ampel = Ampel.Grau;
			if(bisherigeAmpel != Ampel.Grau)
			{
				if(gewAbsicherung > new decimal(0))
				{
					decimal tmp = offeneAbsicherung / gewAbsicherung;
					if(bisherigeAmpel == Ampel.Gruen || tmp <= 0.2m)
					{
						ampel = Ampel.Gruen;
					}
					else if(bisherigeAmpel == Ampel.Gelb || tmp <= 0.4m)
					{
						ampel = Ampel.Gelb;
					}
					else if(bisherigeAmpel == Ampel.Rot || tmp <= 0.6m)
					{
						ampel = Ampel.Rot;
					}
					else
					{
						ampel = Ampel.DunkelRot;
					}
				}
				else
				{
					ampel = Ampel.Gruen;
				}
			}
			return ampel;
		}

		/// <summary>
		/// Each getter returns the same list instance that cleanUp clears and refills, not a copy,
		/// so a held reference reflects later recomputations.
		/// </summary>
		public IListJN<Ampel> getEignungLueckeNachBestehenderVersorgung()
		{
			cleanUp();
			return eignungLueckeNachBestehenderVersorgung;
		}

		public IListJN<Ampel> getEignungLueckeNachUmsetzung()
		{
			cleanUp();
			return eignungLueckeNachUmsetzung;
		}

		public IListJN<Ampel> getEignungPflegestufenNachBestehenderVersorgung()
		{
			cleanUp();
			return eignungPflegestufenNachBestehenderVersorgung;
		}

		public IListJN<Ampel> getEignungPflegestufenNachUmsetzung()
		{
			cleanUp();
			return eignungPflegestufenNachUmsetzung;
		}

		/// <summary>
		/// Resets every list to its full length with Grau entries, so later set calls by index stay
		/// in range.
		/// </summary>
		private void initEignungen()
		{
			eignungLueckeNachBestehenderVersorgung.clear();
			eignungLueckeNachUmsetzung.clear();
			for(int i = 0; i < Enum.GetValues(typeof(EnumRisikoKategorie)).Length; i++)
			{
				eignungLueckeNachBestehenderVersorgung.add(Ampel.Grau);
				eignungLueckeNachUmsetzung.add(Ampel.Grau);
			}
			eignungPflegestufenNachBestehenderVersorgung.clear();
			eignungPflegestufenNachUmsetzung.clear();
			for(int i = 0; i < 3; i++)
			{
				eignungPflegestufenNachBestehenderVersorgung.add(Ampel.Grau);
				eignungPflegestufenNachUmsetzung.add(Ampel.Grau);
			}
		}

		/// <summary>
		/// Each after-implementation rating takes the existing-provision rating of the same index
		/// as its prior, so the existing-provision entry must be set first. Outside the BIO program
		/// only indices 0, 2, 3 and 6 of the existing-provision list are rated; all other entries
		/// keep Grau.
		/// </summary>
		private void setStatusAbsicherungsluecke(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
		{
			BIOSzenario bIOSzenario = (BIOSzenario) getKunde().getSzenario();
			// Without answers to all risk questions, every rating is Grau and nothing else is
			// computed.
			if(!bIOSzenario.getPunkteverteilung().getRisikofragen().alleFragenBeantwortet())
			{
				for(int i = 0; i < eignungLueckeNachBestehenderVersorgung.size(); i++)
				{
					eignungLueckeNachBestehenderVersorgung.set(i, Ampel.Grau);
					eignungLueckeNachUmsetzung.set(i, Ampel.Grau);
				}
				for(int i = 0; i < eignungPflegestufenNachBestehenderVersorgung.size(); i++)
				{
					eignungPflegestufenNachBestehenderVersorgung.set(i, Ampel.Grau);
					eignungPflegestufenNachUmsetzung.set(i, Ampel.Grau);
				}
				return;
			}
			IListJN<Ampel> eignung = bIOSzenario.getPunkteverteilung().getEignung();
			if(getKunde().getAktuellesProgramm().getProgrammIdentifier() == "BIO")
			{
				setEignungPflegestufenAlle(bIOSzenario, eignung);
			}
			// Index 0 compares the open SKV gap with the desired SKV sum; index 1 below uses the
			// Unfall figures the same way.
			eignungLueckeNachBestehenderVersorgung.set(0, getAmpel(eignung.get(0), bIOSzenario.getSKV().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU), bIOSzenario.getSKV().getGewuenschteVersicherungssumme()));
			if(getKunde().getAktuellesProgramm().getProgrammIdentifier() == "BIO")
			{
				eignungLueckeNachUmsetzung.set(0, getAmpel(eignungLueckeNachBestehenderVersorgung.get(0), bIOSzenario.getSKV().getAbsicherungslueckeNachUmsetzungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU), bIOSzenario.getSKV().getGewuenschteVersicherungssumme()));
			}
			if(getKunde().getAktuellesProgramm().getProgrammIdentifier() == "BIO")
			{
				eignungLueckeNachBestehenderVersorgung.set(1, getAmpel(eignung.get(1), bIOSzenario.getUnfall().getOffeneAbsicherungCL(), bIOSzenario.getUnfall().getGewuenschteVersicherungssummeCl()));
				eignungLueckeNachUmsetzung.set(1, getAmpel(eignungLueckeNachBestehenderVersorgung.get(1), bIOSzenario.getUnfall().getAbsicherungslueckeNachUmsetzungCL(), bIOSzenario.getUnfall().getGewuenschteVersicherungssummeCl()));
			}
			eignungLueckeNachBestehenderVersorgung.set(6, getAmpel(eignung.get(6), bIOSzenario.getRLS().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU), bIOSzenario.getRLS().getGewuenschteVersicherungssumme()));
			if(getKunde().getAktuellesProgramm().getProgrammIdentifier() == "BIO")
			{
				eignungLueckeNachUmsetzung.set(6, getAmpel(eignungLueckeNachBestehenderVersorgung.get(6), bIOSzenario.getRLS().getAbsicherungslueckeNachUmsetzungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU), bIOSzenario.getRLS().getGewuenschteVersicherungssumme()));
				// Index 5 measures the open Krankentagegeld cover against the known net wage.
				eignungLueckeNachBestehenderVersorgung.set(5, getAmpel(eignung.get(5), bIOSzenario.getKrankentagegeld().getOffeneAbsicherung(), bIOSzenario.getKrankentagegeld().getNettolohnBekannt()));
				eignungLueckeNachUmsetzung.set(5, getAmpel(eignungLueckeNachBestehenderVersorgung.get(5), bIOSzenario.getKrankentagegeld().getAbsicherungslueckeNachUmsetzung(), bIOSzenario.getKrankentagegeld().getNettolohnBekannt()));
			}
			// Indices 2, 3 and 7 measure the GFV, BUS and Erwerbsunfaehigkeit gaps, all against
			// the same desired Arbeitskraftabsicherung.
			eignungLueckeNachBestehenderVersorgung.set(2, getAmpel(eignung.get(2), bIOSzenario.getGFV().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU), bIOSzenario.getArbeitskraftabsicherung().getGewuenschteArbeitskraftabsicherung()));
			if(getKunde().getAktuellesProgramm().getProgrammIdentifier() == "BIO")
			{
				eignungLueckeNachUmsetzung.set(2, getAmpel(eignungLueckeNachBestehenderVersorgung.get(2), bIOSzenario.getGFV().getAbsicherungslueckeNachUmsetzungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU), bIOSzenario.getArbeitskraftabsicherung().getGewuenschteArbeitskraftabsicherung()));
			}
			eignungLueckeNachBestehenderVersorgung.set(3, getAmpel(eignung.get(3), bIOSzenario.getBUS().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU), bIOSzenario.getArbeitskraftabsicherung().getGewuenschteArbeitskraftabsicherung()));
			if(getKunde().getAktuellesProgramm().getProgrammIdentifier() == "BIO")
			{
				eignungLueckeNachUmsetzung.set(3, getAmpel(eignungLueckeNachBestehenderVersorgung.get(3), bIOSzenario.getBUS().getAbsicherungslueckeNachUmsetzungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU), bIOSzenario.getArbeitskraftabsicherung().getGewuenschteArbeitskraftabsicherung()));
				eignungLueckeNachBestehenderVersorgung.set(7, getAmpel(eignung.get(7), bIOSzenario.getErwerbsunfaehigkeit().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente), bIOSzenario.getArbeitskraftabsicherung().getGewuenschteArbeitskraftabsicherung()));
				eignungLueckeNachUmsetzung.set(7, getAmpel(eignungLueckeNachBestehenderVersorgung.get(7), bIOSzenario.getErwerbsunfaehigkeit().getAbsicherungslueckeNachUmsetzungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente), bIOSzenario.getArbeitskraftabsicherung().getGewuenschteArbeitskraftabsicherung()));
			}
			Common_Base_Calc.Types.Enums.Berufsgruppe? berufsgruppe = getKunde().getInteressent().getBerufsgruppe();
			// These overrides run after rating. Berufsgruppe value 7, age 5 or under, or GFV/SKV
			// occupation "Schüler" greys out indices 3, 7 and 5 in both lists, while "Student"
			// greys out only index 5.
			if((berufsgruppe != null && (int) berufsgruppe == 7) || getKunde().getInteressent().getAlter() <= 5 || bIOSzenario.getBerufGFVSKV().Equals("Schüler"))
			{
				eignungLueckeNachBestehenderVersorgung.set(3, Ampel.Grau);
				eignungLueckeNachBestehenderVersorgung.set(7, Ampel.Grau);
				eignungLueckeNachBestehenderVersorgung.set(5, Ampel.Grau);
				eignungLueckeNachUmsetzung.set(3, Ampel.Grau);
				eignungLueckeNachUmsetzung.set(7, Ampel.Grau);
				eignungLueckeNachUmsetzung.set(5, Ampel.Grau);
			}
			if(bIOSzenario.getBerufGFVSKV().Equals("Student"))
			{
				eignungLueckeNachBestehenderVersorgung.set(5, Ampel.Grau);
				eignungLueckeNachUmsetzung.set(5, Ampel.Grau);
			}
			// Age windows use the exact age at each product's own start date: GFV 5 to 61 for
			// index 2, BUS 15 to 61 for indices 3 and 7, SKV 1 to 69 for index 0, and RLS 18 to 69
			// for index 6. For example, age 62 at GFV start makes index 2 Grau.
			int alterBeiVersbedarfGFV = getKunde().getInteressent().getAlterExakt(bIOSzenario.getGFV().getVersicherungsbeginn());
			if(alterBeiVersbedarfGFV < 5 || alterBeiVersbedarfGFV > 61)
			{
				eignungLueckeNachBestehenderVersorgung.set(2, Ampel.Grau);
				eignungLueckeNachUmsetzung.set(2, Ampel.Grau);
			}
			int alterBeiVersbedarfBUS = getKunde().getInteressent().getAlterExakt(bIOSzenario.getBUS().getVersicherungsbeginn());
			if(alterBeiVersbedarfBUS < 15 || alterBeiVersbedarfBUS > 61)
			{
				eignungLueckeNachBestehenderVersorgung.set(3, Ampel.Grau);
				eignungLueckeNachUmsetzung.set(3, Ampel.Grau);
				eignungLueckeNachBestehenderVersorgung.set(7, Ampel.Grau);
				eignungLueckeNachUmsetzung.set(7, Ampel.Grau);
			}
			int alterBeiVersbedarfSKV = getKunde().getInteressent().getAlterExakt(bIOSzenario.getSKV().getVersicherungsbeginn());
			if(alterBeiVersbedarfSKV < 1 || alterBeiVersbedarfSKV > 69)
			{
				eignungLueckeNachBestehenderVersorgung.set(0, Ampel.Grau);
				eignungLueckeNachUmsetzung.set(0, Ampel.Grau);
			}
			int alterBeiVersbedarfRLS = getKunde().getInteressent().getAlterExakt(bIOSzenario.getRLS().getVersicherungsbeginn());
			if(alterBeiVersbedarfRLS < 18 || alterBeiVersbedarfRLS > 69)
			{
				eignungLueckeNachBestehenderVersorgung.set(6, Ampel.Grau);
				eignungLueckeNachUmsetzung.set(6, Ampel.Grau);
			}
		}

		private void setEignungPflegestufenAlle(BIOSzenario bioSzenario, IListJN<Ampel> eignung)
		{
			eignungPflegestufenNachBestehenderVersorgung.set(0, getAmpel(eignung.get(4), bioSzenario.getPflegefall_I().getPflegelueckeMonatlichMitBestand(), bioSzenario.getPflegefall_I().getGesamtkosten()));
			eignungLueckeNachBestehenderVersorgung.set(4, getSchlechtesteAmpel(eignungPflegestufenNachBestehenderVersorgung));
			eignungPflegestufenNachUmsetzung.set(0, getAmpel(eignungPflegestufenNachBestehenderVersorgung.get(0), bioSzenario.getPflegefall_I().getAbsicherungslueckeNachUmsetzung(), bioSzenario.getPflegefall_I().getGesamtkosten()));
			eignungLueckeNachUmsetzung.set(4, getSchlechtesteAmpel(eignungPflegestufenNachUmsetzung));
		}

		/// <summary>
		/// The dirty flag is cleared before rebuilding, so each dirty state triggers one rebuild.
		/// The GRV query is repeated on every rebuild, and its three pension values are passed to
		/// all gap calculations.
		/// </summary>
		protected override void cleanUp()
		{
			if(isDirty())
			{
				setDirty(false);
				initEignungen();
				IInputGRV inputGRV = new InputGRV(getKunde(), default(Common_Base_Calc.Types.Enums.VIPA));
				GRVService gRVService = new GRVService(inputGRV);
				ZaldeNor.GRV.Output.IOutputGRV outputGRV = gRVService.getOutputGRV();
				setStatusAbsicherungsluecke(outputGRV.getVolleErwerbsminderungsrente(), outputGRV.getTeilweiseErwerbsminderungsrente(), outputGRV.getRentenhoeheteilweiseBU());
			}
		}
	}
}
