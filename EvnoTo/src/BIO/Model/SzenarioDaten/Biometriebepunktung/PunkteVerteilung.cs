/*
 * Scores a customer against a fixed table of criteria and turns the scores into a traffic-light
 * rating (Ampel) for each risk category. A calculation run picks at most one criterion per
 * grouping, such as family situation, income, home ownership, earnings split, assets, hobbies,
 * occupational risk, self-employment and smoker/BMI. It adds each chosen criterion's seven-column
 * row into eight running totals, then adds a base of 5 to each total and maps the totals to
 * colours. Grey then replaces the colour where age, occupation or status rule a category out. The
 * calculation is lazy: reading Eignung or Risikofragen runs cleanUp, which recalculates only when
 * this object and its Risikofragen are dirty and a customer is set. getPunkte later reads back the
 * row recorded for a grouping by the last run.
 */
using System;
using System.Collections.Generic;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Core.Basisklassen;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Personendaten;
using Common_Core.Module;
using EvraRia.Collection;
using EvraRia.Util;
using EvnoTo.BIO.Model.SzenarioDaten.Biometriebepunktung;
using EvnoTo.BIO.Model.SzenarioDaten.Risikofragen;
using EvnoTo.BIO.Types.Enum;

namespace EvnoTo.BIO.Model.SzenarioDaten.Biometriebepunktung
{
	/// <summary>
	/// Holds the criterion table, the per-grouping choices and totals of the last run, and the
	/// resulting Ampel list indexed by the numeric value of EnumRisikoKategorie.
	/// </summary>
	public class PunkteVerteilung : AbstractBaseObject
	{
		/// <summary>
		/// The getter goes through getEignung, so reading it can trigger a full recalculation. It
		/// casts to the concrete ListJN type, so a value stored through setEignung must be a ListJN
		/// for this getter to succeed.
		/// </summary>
		public EvraRia.Collection.ListJN<Types.Enum.Ampel> Eignung
        {
            get { return (EvraRia.Collection.ListJN<Types.Enum.Ampel>)this.getEignung(); }
            set { this.setEignung(value); }
        }

		/// <summary>
		/// Reading this also runs cleanUp first, so the returned questions object belongs to a
		/// state that has already been evaluated.
		/// </summary>
		public Model.SzenarioDaten.Risikofragen.Risikofragen Risikofragen
        {
            get { return this.getRisikofragen(); }
            set { this.setRisikofragen(value); }
        }

		/// <summary>
		/// Source of the answers the calculation reads: home ownership, earnings split, assets,
		/// hobbies, weight and height. Its dirty flag is part of the recalculation condition in
		/// cleanUp.
		/// </summary>
		private Model.SzenarioDaten.Risikofragen.Risikofragen risikofragen;

		/// <summary>
		/// Running total for RLS. Like the other seven totals, it is reset to 0 at the start of
		/// berechneErgebnis, raised by setPunkte and finally given a base of 5.
		/// </summary>
		private int rls;

		/// <summary>
		/// The BU and EU totals are kept apart, although setPunkte feeds both from column 1. Only
		/// the grey overrides in setEignung can make their colours differ.
		/// </summary>
		private int bus;

		private int eu;

		private int pflege;

		private int gFV;

		private int sKV;

		private int unfall;

		private int ktg;

		/// <summary>
		/// Criterion table: each EnumKriterium maps to seven points in the column order RLS, BU/EU,
		/// Pflege, GFV, SKV, Unfall, KTG. The berufliches-Risiko step overwrites column 3 of some
		/// rows in place, and the table is built only once, in the constructor.
		/// </summary>
		private readonly Dictionary<Types.Enum.EnumKriterium, int[]> kriterienbepunktung = new Dictionary<Types.Enum.EnumKriterium, int[]>();

		/// <summary>
		/// Records, for each grouping, the criterion chosen in the last run together with a
		/// reference to that criterion's table row. It is cleared at the start of every run, and
		/// getPunkte reads from it.
		/// </summary>
		private readonly Dictionary<Types.Enum.EnumKriterieneinteilung, KeyValuePairJN<Types.Enum.EnumKriterium, int[]>> kriterieneinteilung = new Dictionary<Types.Enum.EnumKriterieneinteilung, KeyValuePairJN<Types.Enum.EnumKriterium, int[]>>();

        
        /// <summary>
        /// Starts with no colours. initEignung fills it with one entry per risk category before
        /// setEignung writes to it by position.
        /// </summary>
        private EvraRia.Collection.Interfaces.IListJN<Types.Enum.Ampel> eignung = new EvraRia.Collection.ListJN<Types.Enum.Ampel>(Enum.GetValues(typeof(Types.Enum.EnumRisikoKategorie)).Length);

		/// <summary>
		/// Creates an empty question set and builds the criterion table. No scores exist until a
		/// customer is set and cleanUp runs.
		/// </summary>
		public PunkteVerteilung()
            : base()
        {
			this.risikofragen = new Model.SzenarioDaten.Risikofragen.Risikofragen();
			this.initKriterienbepunktung();
		}

		/// <summary>
		/// Replaces the list reference outright, with no recalculation and no size check.
		/// setEignung later writes by category index, so the list must have a slot for every
		/// category.
		/// </summary>
		public void setEignung(EvraRia.Collection.Interfaces.IListJN<Types.Enum.Ampel> value) {
		    this.eignung = value;
		}
		
		/// <summary>
		/// Brings the result up to date through cleanUp before returning it, so callers always see
		/// the colours for the current answers whenever a recalculation is due.
		/// </summary>
		public EvraRia.Collection.Interfaces.IListJN<Types.Enum.Ampel> getEignung() {
		    this.cleanUp();
		    return this.eignung;
		}

		/// <summary>
		/// Swaps the question object without passing it the customer. setKunde is the method that
		/// links the customer to the current Risikofragen.
		/// </summary>
		public void setRisikofragen(Model.SzenarioDaten.Risikofragen.Risikofragen value) {
		    this.risikofragen = value;
		}
		
		/// <summary>
		/// Like getEignung, this first calls cleanUp, so a pending recalculation runs before the
		/// question object is returned.
		/// </summary>
		public Model.SzenarioDaten.Risikofragen.Risikofragen getRisikofragen() {
		    this.cleanUp();
		    return this.risikofragen;
		}

		// Kriterienbepunktung. Reihenfolge: 0: RLS, 1: BUS/EU, 2: Pflege, 3: GFV, 4: SKV, 5: Unfall, 6: KTG
		private void initKriterienbepunktung() {
			// Every row needs exactly seven entries, because setPunkte reads indices 0 to 6.
			// Dictionary.Add throws on a duplicate key, so each criterion may appear only once,
			// and setPunkte throws KeyNotFoundException for any criterion missing from the table.
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Kind, new int[] { -2, -2, -2, 1, 0, 2, -2 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Schueler, new int[] { -2, 1, -2, 1, 0, 2, -2 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Student, new int[] { -2, 1, -2, 1, 0, 1, -2 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Azubi, new int[] { -1, 1, 0, 1, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.LedigMitKind, new int[] { 1, 2, 1, 2, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.LedigOhneKind, new int[] { -1, 1, 0, 1, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.VerheiratetMitKind, new int[] { 1, 2, 1, 2, 0, 0, 1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.VerheiratetOhneKind, new int[] { 1, 2, 1, 2, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Rentner, new int[] { 0, 0, 2, 0, 0, 1, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.KeinEinkommen, new int[] { 0, -2, 0, 0, 0, 0, -2 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.EinkommenBisBBGKV, new int[] { 0, 0, 0, 0, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.EinkommenUeberBBGKV, new int[] { 0, 1, 0, 0, 0, 0, 1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.EinkommenSchueler, new int[] { 0, 0, 0, 0, 0, 0, -2 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.EinkommenStudent, new int[] { 0, 0, 0, 0, 0, 0, -2 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.KeinWohneigentum, new int[] { -1, 0, 0, 0, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.WohneigentumNichtAbbezahlt, new int[] { 2, 1, 0, 1, 1, 1, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.WohneigentumAbbezahlt, new int[] { -1, 0, 0, 0, -1, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Ledig, new int[] { 0, 0, 0, 0, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.LedigKind, new int[] { 1, 1, 1, 1, 1, 1, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.HeiratHauptverdiener, new int[] { 1, 1, 1, 1, 1, 1, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.HeiratKindHauptverdiener, new int[] { 1, 1, 1, 1, 1, 1, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.HeiratGleichverdiener, new int[] { 0, 0, 0, 0, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.HeiratKindGleichverdiener, new int[] { 1, 1, 1, 1, 1, 1, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.HeiratNebenverdiener, new int[] { 0, 0, 0, 0, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.HeiratKindNebenverdiener, new int[] { 1, 1, 1, 1, 1, 1, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation1Kind, new int[] { 0, 0, 0, 0, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation1Schueler, new int[] { 0, 0, 0, 0, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation1Student, new int[] { 0, 0, 0, 0, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation1Azubi, new int[] { 1, 1, 1, 1, 0, 1, 1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation1LedigMitKind, new int[] { 1, 1, 1, 1, 0, 1, 1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation1LedigOhneKind, new int[] { 1, 1, 1, 1, 0, 1, 1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation1VerheiratetMitKind, new int[] { 1, 1, 1, 1, 0, 1, 1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation1VerheiratetOhneKind, new int[] { 1, 1, 1, 1, 0, 1, 1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation1Rentner, new int[] { 1, 1, 1, 1, 0, 1, 1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation2Kind, new int[] { 0, 0, 0, 0, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation2Schueler, new int[] { 0, 0, 0, 0, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation2Student, new int[] { 0, 0, 0, 0, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation2Azubi, new int[] { 0, 0, 0, 0, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation2LedigMitKind, new int[] { 0, 0, 0, 0, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation2LedigOhneKind, new int[] { 0, 0, 0, 0, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation2VerheiratetMitKind, new int[] { 0, 0, 0, 0, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation2VerheiratetOhneKind, new int[] { 0, 0, 0, 0, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation2Rentner, new int[] { 0, 0, 0, 0, 0, 0, 0 });
			// Asset levels 3 and 4 lower every column except SKV (index 4), which rises by 1.
			// Level 4 lowers the rows for Azubi and later statuses by 2 instead of 1.
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation3Kind, new int[] { -1, -1, -1, -1, 1, -1, -1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation3Schueler, new int[] { -1, -1, -1, -1, 1, -1, -1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation3Student, new int[] { -1, -1, -1, -1, 1, -1, -1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation3Azubi, new int[] { -1, -1, -1, -1, 1, -1, -1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation3LedigMitKind, new int[] { -1, -1, -1, -1, 1, -1, -1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation3LedigOhneKind, new int[] { -1, -1, -1, -1, 1, -1, -1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation3VerheiratetMitKind, new int[] { -1, -1, -1, -1, 1, -1, -1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation3VerheiratetOhneKind, new int[] { -1, -1, -1, -1, 1, -1, -1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation3Rentner, new int[] { -1, -1, -1, -1, 1, -1, -1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation4Kind, new int[] { -1, -1, -1, -1, 1, -1, -1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation4Schueler, new int[] { -1, -1, -1, -1, 1, -1, -1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation4Student, new int[] { -1, -1, -1, -1, 1, -1, -1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation4Azubi, new int[] { -2, -2, -2, -2, 1, -2, -2 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation4LedigMitKind, new int[] { -2, -2, -2, -2, 1, -2, -2 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation4LedigOhneKind, new int[] { -2, -2, -2, -2, 1, -2, -2 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation4VerheiratetMitKind, new int[] { -2, -2, -2, -2, 1, -2, -2 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation4VerheiratetOhneKind, new int[] { -2, -2, -2, -2, 1, -2, -2 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Vermoegenssituation4Rentner, new int[] { -2, -2, -2, -2, 1, -2, -2 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.GefaehrlicheHobbiesJa, new int[] { 1, 1, 1, 1, 0, 1, 1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.GefaehrlicheHobbiesNein, new int[] { 0, 0, 0, 0, 0, -1, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.NichtBerufstaetig, new int[] { 0, -2, 0, 0, 0, 0, -2 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.KindSchueler, new int[] { 0, 0, 0, 0, 0, 0, -2 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Akademiker, new int[] { 0, 0, 0, 0, 0, 0, -1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.Buerotaetigkeit, new int[] { 0, 1, 0, 0, 0, 0, -1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.KoerperlicheTaetigkeit, new int[] { 0, 2, 0, 0, 0, 1, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.RisikoreicherBeruf, new int[] { 0, 3, 0, 0, 0, 1, 0 });
			// AblehnungBU is the fallback occupational criterion. The berufliches-Risiko step may
			// overwrite its column 3 with the GFV value derived from the occupation.
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.AblehnungBU, new int[] { 0, 0, 0, 0, 0, 1, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.RisikoarmerBeruf, new int[] { 0, 0, 0, 0, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.RisikoneutralerBeruf, new int[] { 0, 0, 0, 1, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.BerufmithoeheremRisiko, new int[] { 0, 0, 0, 3, 0, 0, 0 });
			// Column 3 of this row, 0, is the starting GFV value in berechneErgebnis when no GFV
			// class A+, A or B is found for the occupation.
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.AblehnungGFV, new int[] { 0, 0, 0, 0, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.SelbststaendigJa, new int[] { 0, -1, 0, 0, 0, 0, 2 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.SelbststaendigNein, new int[] { 0, 0, 0, 0, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.RaucherJaBMI_17, new int[] { 1, 0, 1, 0, 1, 0, 1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.RaucherJaBMI18_25, new int[] { 1, 0, 1, 0, 1, 0, 1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.RaucherJaBMI26_30, new int[] { 1, 0, 1, 0, 1, 0, 1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.RaucherJaBMI30_, new int[] { 1, 1, 2, 0, 2, 0, 2 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.RaucherNeinBMI_17, new int[] { 0, 0, 1, 0, 1, 0, 1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.RaucherNeinBMI18_25, new int[] { 0, 0, 0, 0, 0, 0, 0 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.RaucherNeinBMI26_30, new int[] { 0, 0, 1, 0, 1, 0, 1 });
			this.kriterienbepunktung.Add(Types.Enum.EnumKriterium.RaucherNeinBMI30_, new int[] { 0, 1, 2, 0, 2, 0, 2 });
		}

		/// <summary>
		/// Makes sure the Ampel list has one slot per risk category, so the positional set in
		/// setEignung cannot run past its end. New slots start as Gruen.
		/// </summary>
		private void initEignung() {
			// On a list that already has the right size, nothing is added, so colours from an
			// earlier run stay in place until they are overwritten.
			if (this.eignung.size() != Enum.GetValues(typeof(Types.Enum.EnumRisikoKategorie)).Length) {
				for (int i = 0; i < Enum.GetValues(typeof(Types.Enum.EnumRisikoKategorie)).Length; i++) {
					this.eignung.add(Types.Enum.Ampel.Gruen);
				}
			}
		}

		/// <summary>
		/// Returns the points the last run recorded for a grouping in a given category, without
		/// triggering cleanUp. BU and EU both read column 1. The result is null if the grouping was
		/// not scored in that run, for example Wohneigentum when home ownership is unanswered,
		/// Raucher when weight or height is 0, or any category outside this switch.
		/// </summary>
		public int? getPunkte(Types.Enum.EnumKriterieneinteilung kriterieneinteilung1, Types.Enum.EnumRisikoKategorie enumRisikoKategorie)
		{
			int? ret = null;
			if (this.kriterieneinteilung.ContainsKey(kriterieneinteilung1))
			{
				switch (enumRisikoKategorie) {
					case Types.Enum.EnumRisikoKategorie.RLS:
						ret = this.kriterieneinteilung[kriterieneinteilung1].Value[0];
						break;
					// BU and EU share one column, so for any grouping these two cases always
					// return the same number.
					case Types.Enum.EnumRisikoKategorie.BERUFSUNFAEHIGKEIT:
						ret = this.kriterieneinteilung[kriterieneinteilung1].Value[1];
						break;
					case Types.Enum.EnumRisikoKategorie.ERWERBSUNFAEHIGKEIT:
						ret = this.kriterieneinteilung[kriterieneinteilung1].Value[1];
						break;
					case Types.Enum.EnumRisikoKategorie.PFLEGEFALL:
						ret = this.kriterieneinteilung[kriterieneinteilung1].Value[2];
						break;
					case Types.Enum.EnumRisikoKategorie.VERLUSTVONGRUNDFAEHIGKEITEN:
						ret = this.kriterieneinteilung[kriterieneinteilung1].Value[3];
						break;
					case Types.Enum.EnumRisikoKategorie.SCHWEREKRANKHEITEN:
						ret = this.kriterieneinteilung[kriterieneinteilung1].Value[4];
						break;
					case Types.Enum.EnumRisikoKategorie.UNFALL:
						ret = this.kriterieneinteilung[kriterieneinteilung1].Value[5];
						break;
					case Types.Enum.EnumRisikoKategorie.KRANKENTAGEGELD:
						ret = this.kriterieneinteilung[kriterieneinteilung1].Value[6];
						break;
				}
			}
			return ret;
		}

		/// <summary>
		/// Recalculates every score from scratch. It clears the recorded choices and zeroes the
		/// totals, then adds one criterion per grouping, adds a base of 5 to each total and derives
		/// the colours. Because setPunkte uses Dictionary.Add, each grouping may be scored at most
		/// once per run.
		/// </summary>
		private void berechneErgebnis()
		{
			// Without this clear, the second run would throw when it adds an already recorded
			// grouping again.
			this.kriterieneinteilung.Clear();
			this.rls = 0;
			this.bus = 0;
			this.eu = 0;
			this.pflege = 0;
			this.gFV = 0;
			this.sKV = 0;
			this.unfall = 0;
			this.ktg = 0;
			// The family status is determined first, because it steers the income, asset and
			// occupational-risk steps below.
			Types.Enum.EnumKriterium statusFamiliaereSituation = this.getFamiliaereSituation();
			this.setPunkte(Types.Enum.EnumKriterieneinteilung.FamiliaereSituation, statusFamiliaereSituation);
			// Yearly income sum of the prospect. It is only used for statuses other than Schueler
			// and Student, which get fixed income criteria.
			decimal einkommen = ModulEinkommen.getSummeEinnahmenAktuellesJahr(this.getKunde().getInteressent());
			switch (statusFamiliaereSituation) {
				case Types.Enum.EnumKriterium.Schueler:
					this.setPunkte(Types.Enum.EnumKriterieneinteilung.Einkommen, Types.Enum.EnumKriterium.EinkommenSchueler);
					break;
				case Types.Enum.EnumKriterium.Student:
					this.setPunkte(Types.Enum.EnumKriterieneinteilung.Einkommen, Types.Enum.EnumKriterium.EinkommenStudent);
					break;
				default:
					// An income of exactly 0 counts as KeinEinkommen, which lowers BU/EU and KTG
					// by 2 each.
					if (einkommen == 0.0m) {
						this.setPunkte(Types.Enum.EnumKriterieneinteilung.Einkommen, Types.Enum.EnumKriterium.KeinEinkommen);
					} else {
						// The value returned for the calculation year's date is multiplied by
						// twelve before being compared with the yearly income sum. Income equal to
						// this limit still falls under EinkommenBisBBGKV, because the comparison
						// is strictly greater.
						decimal bBGKV = KernparameterSV.getKernparameter(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()).getBBGGKV() * 12;
						if (einkommen > bBGKV) {
							this.setPunkte(Types.Enum.EnumKriterieneinteilung.Einkommen, Types.Enum.EnumKriterium.EinkommenUeberBBGKV);
						} else {
							this.setPunkte(Types.Enum.EnumKriterieneinteilung.Einkommen, Types.Enum.EnumKriterium.EinkommenBisBBGKV);
						}
					}
					break;
			}
			// If the home-ownership question is unanswered, the grouping is not scored at all, and
			// getPunkte returns null for Wohneigentum.
			if (this.risikofragen.isImmobilienbesitz() != null) {
				Types.Enum.EnumKriterium immobilienstatus = Types.Enum.EnumKriterium.KeinWohneigentum;
				// Owning a home with the paid-off question unanswered leaves the default
				// KeinWohneigentum, so that case scores like a non-owner: -1 on RLS.
				if (this.risikofragen.isImmobilienbesitz() == true && this.risikofragen.isImmobilienbesitzAbbezahlt() != null) {
					bool? abbezahlt = this.risikofragen.isImmobilienbesitzAbbezahlt();
					if (abbezahlt == false) {
						immobilienstatus = Types.Enum.EnumKriterium.WohneigentumNichtAbbezahlt;
					} else if (abbezahlt == true) {
						immobilienstatus = Types.Enum.EnumKriterium.WohneigentumAbbezahlt;
					}
				} else if (this.risikofragen.isImmobilienbesitz() == false) {
					immobilienstatus = Types.Enum.EnumKriterium.KeinWohneigentum;
				}
				this.setPunkte(Types.Enum.EnumKriterieneinteilung.Wohneigentum, immobilienstatus);
			}
			Types.Enum.EnumKriterium verdienstsituation;
			// A marriage or a marriage-like partnership both lead to the couple criteria. The
			// family-status step checks only isVerheiratet, so a partnership here can coexist with
			// a Ledig family status.
			if (this.getKunde().isVerheiratet() || this.risikofragen.isEheaehnlichePartnerschaft()) {
				switch (this.risikofragen.getVerdienstsituation()) {
					// PartnerHauptverdiener means the partner earns more, so the customer is
					// scored as Nebenverdiener. Any earnings value not listed here falls to the
					// Hauptverdiener criteria.
					case Types.Enum.EnumVerdienstsituation.PartnerHauptverdiener:
						if (this.isMindestensEinKindKindergeldberechtigt()) {
							verdienstsituation = Types.Enum.EnumKriterium.HeiratKindNebenverdiener;
						} else {
							verdienstsituation = Types.Enum.EnumKriterium.HeiratNebenverdiener;
						}
						break;
					case Types.Enum.EnumVerdienstsituation.Gleichverdiener:
						if (this.isMindestensEinKindKindergeldberechtigt()) {
							verdienstsituation = Types.Enum.EnumKriterium.HeiratKindGleichverdiener;
						} else {
							verdienstsituation = Types.Enum.EnumKriterium.HeiratGleichverdiener;
						}
						break;
					default:
						if (this.isMindestensEinKindKindergeldberechtigt()) {
							verdienstsituation = Types.Enum.EnumKriterium.HeiratKindHauptverdiener;
						} else {
							verdienstsituation = Types.Enum.EnumKriterium.HeiratHauptverdiener;
						}
						break;
				}
			} else {
				if (this.isMindestensEinKindKindergeldberechtigt()) {
					verdienstsituation = Types.Enum.EnumKriterium.LedigKind;
				} else {
					verdienstsituation = Types.Enum.EnumKriterium.Ledig;
				}
			}
			this.setPunkte(Types.Enum.EnumKriterieneinteilung.Verdienstsituation, verdienstsituation);
			// Picks one of the 36 asset rows from the asset level and the family status. An asset
			// level not matched by a case is handled as level 4.
			this.setPunkteNachVermoegenssituation(statusFamiliaereSituation, this.risikofragen.getVermoegenssituation());
			// As with home ownership, an unanswered hobby question leaves the grouping unscored.
			if (this.risikofragen.isGefaehrlicheHobbys() != null) {
				this.setPunkte(Types.Enum.EnumKriterieneinteilung.GefaehrlicheHobbies, this.risikofragen.isGefaehrlicheHobbys() == true ? Types.Enum.EnumKriterium.GefaehrlicheHobbiesJa : Types.Enum.EnumKriterium.GefaehrlicheHobbiesNein);
			}

			// Children and pupils, and retirees, receive fixed occupational criteria. All other
			// statuses, Student included, are scored from their BU occupation class. That class's
			// table row first has its GFV column (index 3) replaced by a value from the
			// occupation's GFV class.
			switch (statusFamiliaereSituation) {
				case Types.Enum.EnumKriterium.Kind:
				case Types.Enum.EnumKriterium.Schueler:
					this.setPunkte(Types.Enum.EnumKriterieneinteilung.BeruflichesRisiko, Types.Enum.EnumKriterium.KindSchueler);
					break;
				case Types.Enum.EnumKriterium.Rentner:
					this.setPunkte(Types.Enum.EnumKriterieneinteilung.BeruflichesRisiko, Types.Enum.EnumKriterium.NichtBerufstaetig);
					break;
				default:
					string berufsString = ((BIOSzenario)this.getKunde().getSzenario()).getBerufGFVSKV();
					// The default GFV value comes from the AblehnungGFV row. It stays in effect
					// when the GFV occupation is empty or its class is not A+, A or B.
					int gfvWert = this.kriterienbepunktung[Types.Enum.EnumKriterium.AblehnungGFV][3];
					if (!StringUtilJN.isNullOrEmpty(berufsString)) {
						OccupationList.OccupationGFVSKV berufsRisikoKlasse = ((BIOSzenario)this.getKunde().getSzenario()).getOccupcationList().getOccupationGFVSKV(berufsString);
						string gfvString = berufsRisikoKlasse.GFV ?? string.Empty;
						// The GFV class maps to 0 (A+), 1 (A) or 3 (B) through column 3 of the
						// three occupation-risk rows. For example, class B sets gfvWert to 3.
						if (gfvString.Equals("A+")) {
							gfvWert = this.kriterienbepunktung[Types.Enum.EnumKriterium.RisikoarmerBeruf][3];
						} else if (gfvString.Equals("A")) {
							gfvWert = this.kriterienbepunktung[Types.Enum.EnumKriterium.RisikoneutralerBeruf][3];
						} else if (gfvString.Equals("B")) {
							gfvWert = this.kriterienbepunktung[Types.Enum.EnumKriterium.BerufmithoeheremRisiko][3];
						}
					}
					string occBU = ((BIOSzenario)this.getKunde().getSzenario()).getBerufBU();
					if (!StringUtilJN.isNullOrEmpty(occBU)) {
						// Class numbers 1 to 10 fall into four bands. Any other value, or an empty
						// BU occupation, leads to AblehnungBU. For example, class 4 yields
						// Buerotaetigkeit: +1 on BU/EU, -1 on KTG, plus gfvWert on GFV.
						int buClass = ((BIOSzenario)this.getKunde().getSzenario()).getBUS().getBerufClassBU(occBU);
						switch (buClass) {
							case 1:
							case 2:
								// Writing into the shared table row before setPunkte makes the GFV
								// total, and the row recorded for getPunkte, carry the
								// occupation's GFV points. The change stays in the table after the
								// run ends.
								this.kriterienbepunktung[Types.Enum.EnumKriterium.Akademiker][3] = gfvWert;
								this.setPunkte(Types.Enum.EnumKriterieneinteilung.BeruflichesRisiko, Types.Enum.EnumKriterium.Akademiker);
								break;
							case 3:
							case 4:
							case 5:
								this.kriterienbepunktung[Types.Enum.EnumKriterium.Buerotaetigkeit][3] = gfvWert;
								this.setPunkte(Types.Enum.EnumKriterieneinteilung.BeruflichesRisiko, Types.Enum.EnumKriterium.Buerotaetigkeit);
								break;
							case 6:
							case 7:
								this.kriterienbepunktung[Types.Enum.EnumKriterium.KoerperlicheTaetigkeit][3] = gfvWert;
								this.setPunkte(Types.Enum.EnumKriterieneinteilung.BeruflichesRisiko, Types.Enum.EnumKriterium.KoerperlicheTaetigkeit);
								break;
							case 8:
							case 9:
							case 10:
								this.kriterienbepunktung[Types.Enum.EnumKriterium.RisikoreicherBeruf][3] = gfvWert;
								this.setPunkte(Types.Enum.EnumKriterieneinteilung.BeruflichesRisiko, Types.Enum.EnumKriterium.RisikoreicherBeruf);
								break;
							default:
								this.kriterienbepunktung[Types.Enum.EnumKriterium.AblehnungBU][3] = gfvWert;
								this.setPunkte(Types.Enum.EnumKriterieneinteilung.BeruflichesRisiko, Types.Enum.EnumKriterium.AblehnungBU);
								break;
						}
					} else {
						// With no BU occupation, the customer is scored like a BU rejection: +1 on
						// Unfall, and gfvWert on GFV.
						this.kriterienbepunktung[Types.Enum.EnumKriterium.AblehnungBU][3] = gfvWert;
						this.setPunkte(Types.Enum.EnumKriterieneinteilung.BeruflichesRisiko, Types.Enum.EnumKriterium.AblehnungBU);
					}
					break;
			}
			// Only the freiberuflich occupation group counts as self-employed here. It adds 2 to
			// KTG and takes 1 from BU/EU.
			if (this.getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.freiberuflich) {
				this.setPunkte(Types.Enum.EnumKriterieneinteilung.SelbststaendigFreiberufler, Types.Enum.EnumKriterium.SelbststaendigJa);
			} else {
				this.setPunkte(Types.Enum.EnumKriterieneinteilung.SelbststaendigFreiberufler, Types.Enum.EnumKriterium.SelbststaendigNein);
			}
			// A zero weight or height skips the smoker/BMI grouping entirely, which also avoids
			// dividing by zero.
			if (!(this.risikofragen.getGewicht() == 0) && !(this.risikofragen.getKoerpergroesse() == 0)) {
				// BMI is weight divided by the square of the height in metres, rounded to a whole
				// number. Math.Round rounds a midpoint to the even number. Example: 80 and 180
				// give 80 / 3.24 ≈ 24.69, which rounds to 25 and falls in the 18–25 band.
				int bmi = (int)( Math.Round( this.risikofragen.getGewicht() / Math.Pow((this.risikofragen.getKoerpergroesse() / 100.0), 2.0), 0 ) );
				if (this.getKunde().getInteressent().isRaucher()) {
					// The bands are 31 and above, 26 to 30, 18 to 25, and 17 and below, each
					// checked on the rounded BMI.
					if (bmi > 30) {
						this.setPunkte(Types.Enum.EnumKriterieneinteilung.Raucher, Types.Enum.EnumKriterium.RaucherJaBMI30_);
					} else if (bmi > 25) {
						this.setPunkte(Types.Enum.EnumKriterieneinteilung.Raucher, Types.Enum.EnumKriterium.RaucherJaBMI26_30);
					} else if (bmi > 17) {
						this.setPunkte(Types.Enum.EnumKriterieneinteilung.Raucher, Types.Enum.EnumKriterium.RaucherJaBMI18_25);
					} else {
						this.setPunkte(Types.Enum.EnumKriterieneinteilung.Raucher, Types.Enum.EnumKriterium.RaucherJaBMI_17);
					}
				} else {
					if (bmi > 30) {
						this.setPunkte(Types.Enum.EnumKriterieneinteilung.Raucher, Types.Enum.EnumKriterium.RaucherNeinBMI30_);
					} else if (bmi > 25) {
						this.setPunkte(Types.Enum.EnumKriterieneinteilung.Raucher, Types.Enum.EnumKriterium.RaucherNeinBMI26_30);
					} else if (bmi > 17) {
						this.setPunkte(Types.Enum.EnumKriterieneinteilung.Raucher, Types.Enum.EnumKriterium.RaucherNeinBMI18_25);
					} else {
						this.setPunkte(Types.Enum.EnumKriterieneinteilung.Raucher, Types.Enum.EnumKriterium.RaucherNeinBMI_17);
					}
				}
			}
			// The base of 5 means a category whose criteria sum to 0 ends at 5, which is Gelb.
			// Reaching Gruen takes a criteria sum of -3 or less, and a sum of 4 or more reaches
			// DunkelRot.
			this.rls += 5;
			this.bus += 5;
			this.eu += 5;
			this.pflege += 5;
			this.gFV += 5;
			this.sKV += 5;
			this.unfall += 5;
			this.ktg += 5;
			// Colours are derived only after all totals, base included, are final.
			this.setEignungen();
		}

		/// <summary>
		/// Stops at the first child entitled to Kindergeld in the calculation year. With no
		/// children the result is false.
		/// </summary>
		private bool isMindestensEinKindKindergeldberechtigt() {
			bool ret = false;
			foreach (Kind k in this.getKunde().getKinder()) {
				if (k.isKindergeldberechtigt(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), 0)) {
					ret = true;
					break;
				}
			}
			return ret;
		}

		/// <summary>
		/// Tests the rules in priority order, and the first match wins. The order is retirement
		/// group, age 5 or under, marriage (split by an entitled child), an unmarried customer with
		/// an entitled child, apprenticeship by education level, and then the occupation group.
		/// </summary>
		private Types.Enum.EnumKriterium getFamiliaereSituation() {
			BIOSzenario sz = (BIOSzenario)this.getKunde().getSzenario();
			Types.Enum.EnumKriterium statusFamiliaereSituation;
			if (this.getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.rentner) {
				statusFamiliaereSituation = Types.Enum.EnumKriterium.Rentner;
			} else if (this.getKunde().getInteressent().getAlter() <= 5) {
				statusFamiliaereSituation = Types.Enum.EnumKriterium.Kind;
			} else if (this.getKunde().isVerheiratet()) {
				if (this.isMindestensEinKindKindergeldberechtigt()) {
					statusFamiliaereSituation = Types.Enum.EnumKriterium.VerheiratetMitKind;
				} else {
					statusFamiliaereSituation = Types.Enum.EnumKriterium.VerheiratetOhneKind;
				}
			} else if (this.isMindestensEinKindKindergeldberechtigt()) {
				statusFamiliaereSituation = Types.Enum.EnumKriterium.LedigMitKind;
			} else if (sz.getBUS().getEducation() == SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.EducationLevels.ApprenticeshipInTraining) {
				statusFamiliaereSituation = Types.Enum.EnumKriterium.Azubi;
			} else {
				switch (this.getKunde().getInteressent().getBerufsgruppe()) {
					case Berufsgruppe.auszubildender:
						statusFamiliaereSituation = Types.Enum.EnumKriterium.Azubi;
						break;
					case Berufsgruppe.schueler:
						// Schueler status needs one of the two pupil BU occupations. Otherwise a
						// high-school education level gives Student, and anything else falls back
						// to LedigOhneKind.
						if (sz.getBerufBU().Equals("Schüler/in (Sek. II/gymnasiale Oberstufe)") || sz.getBerufBU().Equals("Schüler/in (Sonstige)")) {
							statusFamiliaereSituation = Types.Enum.EnumKriterium.Schueler;
						} else if (sz.getBUS().getEducation() == SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.EducationLevels.HighSchool_Student) {
							statusFamiliaereSituation = Types.Enum.EnumKriterium.Student;
						} else {
							statusFamiliaereSituation = Types.Enum.EnumKriterium.LedigOhneKind;
						}
						break;
					default:
						statusFamiliaereSituation = Types.Enum.EnumKriterium.LedigOhneKind;
						break;
				}
			}
			return statusFamiliaereSituation;
		}

		/// <summary>
		/// Turns each of the eight totals into a colour. The order of the calls has no effect,
		/// because each call writes only its own category's slot.
		/// </summary>
		private void setEignungen() {
			this.setEignung(this.rls, Types.Enum.EnumRisikoKategorie.RLS);
			this.setEignung(this.ktg, Types.Enum.EnumRisikoKategorie.KRANKENTAGEGELD);
			this.setEignung(this.bus, Types.Enum.EnumRisikoKategorie.BERUFSUNFAEHIGKEIT);
			this.setEignung(this.pflege, Types.Enum.EnumRisikoKategorie.PFLEGEFALL);
			this.setEignung(this.sKV, Types.Enum.EnumRisikoKategorie.SCHWEREKRANKHEITEN);
			this.setEignung(this.unfall, Types.Enum.EnumRisikoKategorie.UNFALL);
			this.setEignung(this.gFV, Types.Enum.EnumRisikoKategorie.VERLUSTVONGRUNDFAEHIGKEITEN);
			this.setEignung(this.eu, Types.Enum.EnumRisikoKategorie.ERWERBSUNFAEHIGKEIT);
		}

		/// <summary>
		/// Maps a total to a colour: 9 and above DunkelRot, 6–8 Rot, 3–5 Gelb, below 3 Gruen.
		/// Category rules may then override it with Grau. For example, a total of 7 gives Rot
		/// unless the category is ruled out.
		/// </summary>
		private void setEignung(int wert, Types.Enum.EnumRisikoKategorie risikoKategorie) {
			Types.Enum.Ampel ampel;
			if (wert >= 9) {
				ampel = Types.Enum.Ampel.DunkelRot;
			} else if (wert >= 6) {
				ampel = Types.Enum.Ampel.Rot;
			} else if (wert >= 3) {
				ampel = Types.Enum.Ampel.Gelb;
			} else {
				ampel = Types.Enum.Ampel.Gruen;
			}
			// These lookups run for every category, even where the switch does not use them.
			BIOSzenario sz = (BIOSzenario)this.getKunde().getSzenario();
			String gfv = sz.getBerufGFVSKV();
			String bu = sz.getBerufBU();
			int bUClass = sz.getBUS().getBerufClassBU(bu);
			OccupationList.OccupationGFVSKV berufsRisikoKlasse = sz.getOccupcationList().getOccupationGFVSKV(gfv);
			String gFVstr = berufsRisikoKlasse.GFV;
			// A missing GFV class becomes "-1", which the GFV case below treats as not insurable.
			if (berufsRisikoKlasse.GFV == null) {
				gFVstr = "-1";
			}
			int sKVint = berufsRisikoKlasse.SKV;
			int alterDesKundenSKV = this.getKunde().getInteressent().getAlterExakt(sz.getSKV().getVersicherungsbeginn());
			int alterDesKundenGFV = this.getKunde().getInteressent().getAlterExakt(sz.getGFV().getVersicherungsbeginn());
			int alterDesKundenBUS = this.getKunde().getInteressent().getAlterExakt(sz.getBUS().getVersicherungsbeginn());
			int alterDesKundenRLS = this.getKunde().getInteressent().getAlterExakt(sz.getRLS().getVersicherungsbeginn());
			// The BU age limit is the occupation's limit minus 6. For example, a limit of 67 gives
			// 61, so a BUS entry age of 62 turns BU and EU grey.
			int altersgrenzeDesBerufes = sz.getOccupcationList().getOccupationBU(bu).Altersgrenze - 6;
			switch (risikoKategorie) {
				case Types.Enum.EnumRisikoKategorie.BERUFSUNFAEHIGKEIT:
					// BU turns grey for retirees, for ages 5 or under, for unknown BU class -1,
					// for pupils, and for a BUS entry age below 15 or above the occupation's
					// limit.
					if (this.getFamiliaereSituation() == Types.Enum.EnumKriterium.Rentner || this.getKunde().getInteressent().getAlter() <= 5 || bUClass == -1 || "Schüler".Equals(gfv) || "Schüler/in (Sek. II/gymnasiale Oberstufe)".Equals(bu) || "Schüler/in (Sonstige)".Equals(bu) || alterDesKundenBUS < 15 || alterDesKundenBUS > altersgrenzeDesBerufes) {
						ampel = Types.Enum.Ampel.Grau;
						// Greying BU also sets the BUS product's setUmsetzen to false. The EU case
						// uses the same test but does not touch any product.
						sz.getBUS().setUmsetzen(false);
					}
					break;
				case Types.Enum.EnumRisikoKategorie.ERWERBSUNFAEHIGKEIT:
					if (this.getFamiliaereSituation() == Types.Enum.EnumKriterium.Rentner || this.getKunde().getInteressent().getAlter() <= 5 || bUClass == -1 || "Schüler".Equals(gfv) || "Schüler/in (Sek. II/gymnasiale Oberstufe)".Equals(bu) || "Schüler/in (Sonstige)".Equals(bu) || alterDesKundenBUS < 15 || alterDesKundenBUS > altersgrenzeDesBerufes) {
						ampel = Types.Enum.Ampel.Grau;
					}
					break;
				case Types.Enum.EnumRisikoKategorie.KRANKENTAGEGELD:
					// The null check on gfv comes first, so the later gfv.Equals calls never run
					// on null. Students are excluded by the GFV occupation or by education level.
					if (gfv == null || this.getFamiliaereSituation() == Types.Enum.EnumKriterium.Rentner || this.getKunde().getInteressent().getAlter() <= 5 || gfv.Equals("Schüler") || gfv.Equals("Student") || "Schüler/in (Sek. II/gymnasiale Oberstufe)".Equals(bu) || "Schüler/in (Sonstige)".Equals(bu) || sz.getBUS().getEducation() == SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.EducationLevels.HighSchool_Student) {
						ampel = Types.Enum.Ampel.Grau;
					}
					break;
				case Types.Enum.EnumRisikoKategorie.SCHWEREKRANKHEITEN:
					// SKV is greyed for SKV class -1 or an entry age outside 1 to 69, and the SKV
					// product's setUmsetzen is set to false.
					if (sKVint == -1 || alterDesKundenSKV < 1 || alterDesKundenSKV > 69) {
						ampel = Types.Enum.Ampel.Grau;
						sz.getSKV().setUmsetzen(false);
					}
					break;
				case Types.Enum.EnumRisikoKategorie.RLS:
					// RLS requires an entry age from 18 to 69 and a non-retired customer, and one
					// named occupation is excluded.
					if (this.getFamiliaereSituation() == Types.Enum.EnumKriterium.Rentner || alterDesKundenRLS < 18 || alterDesKundenRLS > 69 || "Unterwasserschweißer".Equals(gfv)) {
						ampel = Types.Enum.Ampel.Grau;
						sz.getRLS().setUmsetzen(false);
					}
					break;
				case Types.Enum.EnumRisikoKategorie.VERLUSTVONGRUNDFAEHIGKEITEN:
					// GFV requires a known GFV class and an entry age from 5 to 61. Pflegefall and
					// Unfall have no override and keep their score colour.
					if (this.getFamiliaereSituation() == Types.Enum.EnumKriterium.Rentner || gFVstr.Equals("-1") || alterDesKundenGFV < 5 || alterDesKundenGFV > 61) {
						ampel = Types.Enum.Ampel.Grau;
						sz.getGFV().setUmsetzen(false);
					}
					break;
			}
			// Writes by the enum's numeric value, which relies on the categories being numbered
			// from 0 within the list's size.
			this.eignung.set((int)risikoKategorie, ampel);
		}

		/// <summary>
		/// Adds the criterion's row to the running totals and records the choice under its
		/// grouping. For example, the Azubi row {-1,1,0,1,0,0,0} lowers RLS by 1 and raises BU, EU
		/// and GFV by 1 each.
		/// </summary>
		private void setPunkte(Types.Enum.EnumKriterieneinteilung enumKriterieneinteilung, Types.Enum.EnumKriterium enumKriterium) {
			this.rls += this.kriterienbepunktung[enumKriterium][0];
			this.bus += this.kriterienbepunktung[enumKriterium][1];
			// EU takes the same column as BU.
			this.eu += this.kriterienbepunktung[enumKriterium][1];
			this.pflege += this.kriterienbepunktung[enumKriterium][2];
			this.gFV += this.kriterienbepunktung[enumKriterium][3];
			this.sKV += this.kriterienbepunktung[enumKriterium][4];
			this.unfall += this.kriterienbepunktung[enumKriterium][5];
			this.ktg += this.kriterienbepunktung[enumKriterium][6];
			// The stored array is the table row itself, not a copy, so a later in-place change to
			// that row also shows through getPunkte. Add throws if the grouping was already scored
			// in this run.
			this.kriterieneinteilung.Add(enumKriterieneinteilung, new KeyValuePairJN<Types.Enum.EnumKriterium, int[]>(enumKriterium, this.kriterienbepunktung[enumKriterium]));
		}

		/// <summary>
		/// Asset level 1, 2 and 3 choose their own set of nine rows. Every other level uses the
		/// level-4 set.
		/// </summary>
		private void setPunkteNachVermoegenssituation(Types.Enum.EnumKriterium statusFamiliaereSituation, Types.Enum.EnumVermoegenssituation vermoegenssituation)
		{
			Types.Enum.EnumKriterium kind, schueler, student, azubi, ledigMitKind, ledigOhneKind, verheiratetMitKind, verheiratetOhneKind, rentner;
			switch (vermoegenssituation)
			{
				case (Types.Enum.EnumVermoegenssituation.Vermoegenssituation1):
					kind = Types.Enum.EnumKriterium.Vermoegenssituation1Kind;
					schueler = Types.Enum.EnumKriterium.Vermoegenssituation1Schueler;
					student = Types.Enum.EnumKriterium.Vermoegenssituation1Student;
					azubi = Types.Enum.EnumKriterium.Vermoegenssituation1Azubi;
					ledigMitKind = Types.Enum.EnumKriterium.Vermoegenssituation1LedigMitKind;
					ledigOhneKind = Types.Enum.EnumKriterium.Vermoegenssituation1LedigOhneKind;
					verheiratetMitKind = Types.Enum.EnumKriterium.Vermoegenssituation1VerheiratetMitKind;
					verheiratetOhneKind = Types.Enum.EnumKriterium.Vermoegenssituation1VerheiratetOhneKind;
					rentner = Types.Enum.EnumKriterium.Vermoegenssituation1Rentner;
					break;
				case (Types.Enum.EnumVermoegenssituation.Vermoegenssituation2):
					kind = Types.Enum.EnumKriterium.Vermoegenssituation2Kind;
					schueler = Types.Enum.EnumKriterium.Vermoegenssituation2Schueler;
					student = Types.Enum.EnumKriterium.Vermoegenssituation2Student;
					azubi = Types.Enum.EnumKriterium.Vermoegenssituation2Azubi;
					ledigMitKind = Types.Enum.EnumKriterium.Vermoegenssituation2LedigMitKind;
					ledigOhneKind = Types.Enum.EnumKriterium.Vermoegenssituation2LedigOhneKind;
					verheiratetMitKind = Types.Enum.EnumKriterium.Vermoegenssituation2VerheiratetMitKind;
					verheiratetOhneKind = Types.Enum.EnumKriterium.Vermoegenssituation2VerheiratetOhneKind;
					rentner = Types.Enum.EnumKriterium.Vermoegenssituation2Rentner;
					break;
				case (Types.Enum.EnumVermoegenssituation.Vermoegenssituation3):
					kind = Types.Enum.EnumKriterium.Vermoegenssituation3Kind;
					schueler = Types.Enum.EnumKriterium.Vermoegenssituation3Schueler;
					student = Types.Enum.EnumKriterium.Vermoegenssituation3Student;
					azubi = Types.Enum.EnumKriterium.Vermoegenssituation3Azubi;
					ledigMitKind = Types.Enum.EnumKriterium.Vermoegenssituation3LedigMitKind;
					ledigOhneKind = Types.Enum.EnumKriterium.Vermoegenssituation3LedigOhneKind;
					verheiratetMitKind = Types.Enum.EnumKriterium.Vermoegenssituation3VerheiratetMitKind;
					verheiratetOhneKind = Types.Enum.EnumKriterium.Vermoegenssituation3VerheiratetOhneKind;
					rentner = Types.Enum.EnumKriterium.Vermoegenssituation3Rentner;
					break;
				default:
					kind = Types.Enum.EnumKriterium.Vermoegenssituation4Kind;
					schueler = Types.Enum.EnumKriterium.Vermoegenssituation4Schueler;
					student = Types.Enum.EnumKriterium.Vermoegenssituation4Student;
					azubi = Types.Enum.EnumKriterium.Vermoegenssituation4Azubi;
					ledigMitKind = Types.Enum.EnumKriterium.Vermoegenssituation4LedigMitKind;
					ledigOhneKind = Types.Enum.EnumKriterium.Vermoegenssituation4LedigOhneKind;
					verheiratetMitKind = Types.Enum.EnumKriterium.Vermoegenssituation4VerheiratetMitKind;
					verheiratetOhneKind = Types.Enum.EnumKriterium.Vermoegenssituation4VerheiratetOhneKind;
					rentner = Types.Enum.EnumKriterium.Vermoegenssituation4Rentner;
					break;
			}
			// The nine cases cover every status that getFamiliaereSituation can return, so each
			// run scores this grouping exactly once.
			switch (statusFamiliaereSituation)
			{
				case Types.Enum.EnumKriterium.Azubi:
					this.setPunkte(Types.Enum.EnumKriterieneinteilung.Vermoegenssituation, azubi);
					break;
				case Types.Enum.EnumKriterium.Kind:
					this.setPunkte(Types.Enum.EnumKriterieneinteilung.Vermoegenssituation, kind);
					break;
				case Types.Enum.EnumKriterium.Schueler:
					this.setPunkte(Types.Enum.EnumKriterieneinteilung.Vermoegenssituation, schueler);
					break;
				case Types.Enum.EnumKriterium.Student:
					this.setPunkte(Types.Enum.EnumKriterieneinteilung.Vermoegenssituation, student);
					break;
				case Types.Enum.EnumKriterium.LedigMitKind:
					this.setPunkte(Types.Enum.EnumKriterieneinteilung.Vermoegenssituation, ledigMitKind);
					break;
				case Types.Enum.EnumKriterium.LedigOhneKind:
					this.setPunkte(Types.Enum.EnumKriterieneinteilung.Vermoegenssituation, ledigOhneKind);
					break;
				case Types.Enum.EnumKriterium.VerheiratetMitKind:
					this.setPunkte(Types.Enum.EnumKriterieneinteilung.Vermoegenssituation, verheiratetMitKind);
					break;
				case Types.Enum.EnumKriterium.VerheiratetOhneKind:
					this.setPunkte(Types.Enum.EnumKriterieneinteilung.Vermoegenssituation, verheiratetOhneKind);
					break;
				case Types.Enum.EnumKriterium.Rentner:
					this.setPunkte(Types.Enum.EnumKriterieneinteilung.Vermoegenssituation, rentner);
					break;
			}
		}

		/// <summary>
		/// Recalculates only when this object is dirty, a customer is set and the questions are
		/// dirty.
		/// </summary>
		protected override void cleanUp()
		{
			if (this.isDirty() && this.getKunde() != null && this.risikofragen.isDirty())
			{
				// Ensures the Ampel list has a slot per category before either branch writes
				// colours.
				this.initEignung();
				// Until every question is answered, no scores are computed, and all categories
				// show Grau. The recorded choices and totals of an earlier run stay untouched in
				// that case.
				if (!this.risikofragen.alleFragenBeantwortet())
				{
                    this.eignung.clear();
					for (int i = 0; i < Enum.GetValues(typeof(Types.Enum.EnumRisikoKategorie)).Length; i++) {
						this.eignung.add(Types.Enum.Ampel.Grau);
					}
				} else {
					this.berechneErgebnis();
				}
				// Clears only this object's dirty flag. The Risikofragen flag is left as it is.
				this.setDirty(false);
			}
		}

		/// <summary>
		/// Gives this object and its current Risikofragen the same customer. The calculation reads
		/// customer, prospect, children and scenario through getKunde.
		/// </summary>
		public override void setKunde(Kunde k)
        {
            base.setKunde(k);
            this.risikofragen.setKunde(k);
        }
    }
}
