/*
 * Holds a fixed catalogue of nine preference questions, their answer options and two point tables,
 * all built once in the static constructor and shared by every instance. An instance stands for
 * one question. Its index selects the text from Fragen and, under the same key, a row in each
 * point table, while its status records the chosen answer. Eight questions offer the
 * wichtig/unwichtig pair; the one at index Fragen.Length - 2 offers ja/nein instead.
 * Punkteverteilung is the plain row type, holding three integer scores named GNP, FKP and GIR.
 */
using System.Collections.Generic;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace EvnoTo.EBT.Model.SzenarioDaten
{
	public class Produktwunsch
	{
		/// <summary>
		/// Points per question index 0 to 8 for the SEHR_WICHTIG rating; index 2, for example,
		/// gives GNP 2, FKP 3, GIR 1.
		/// </summary>
		private static readonly IDictionary<int, Punkteverteilung> PunkteSehrWichtig;
		/// <summary>
		/// Same keys as PunkteSehrWichtig, holding the rows for the WENIGER_WICHTIG rating; index 2
		/// here gives GNP 1, FKP 1, GIR 2.
		/// </summary>
		private static readonly IDictionary<int, Punkteverteilung> PunkteWenigerWichtig;

		/// <summary>
		/// A question's position in this array is the value of frageIndex and the key into both
		/// point tables.
		/// </summary>
		private static readonly string[] Fragen;


		/// <summary>
		/// Answer text paired with the status it sets; returned for every question except the one
		/// at index Fragen.Length - 2.
		/// </summary>
		private static readonly IListJN<KeyValuePair<string, ProduktwunschStatus>> AntwortenWichtigWengigerWichtig;

		private static readonly IListJN<KeyValuePair<string, ProduktwunschStatus>> AntwortenRenteKapital;

		/// <summary>
		/// Defaults to 0, so the parameterless constructor yields the first question.
		/// </summary>
		private int frageIndex;
		/// <summary>
		/// Stays NICHT_GESETZT until an answer status is assigned.
		/// </summary>
		private ProduktwunschStatus frageStatus = ProduktwunschStatus.NICHT_GESETZT;

		static Produktwunsch()
		{

			// Order matters: index 7 is the only question answered with ja/nein, found in
			// getMoeglicheAntworten as Fragen.Length - 2, so inserting or removing a text shifts
			// that question and misaligns the point table keys.
			Fragen = new string[]{
				"Sind Ihnen Entnahmemöglichkeiten auch in der Rentenphase wichtig?",
				"Wie wichtig ist Ihnen eine garantierte Rente?",
				"Wie wichtig sind Ihnen Zuzahlungsmöglichkeiten in der Aufschubphase?",
				"Ist es Ihnen wichtig, zum Rentenbeginn zwischen unterschiedlichen Rentenarten wählen zu können?",
				"Wie wichtig ist Ihnen eine freie Fondsauswahl?",
				"Wie wichtig ist Ihnen ein flexibel wählbarer Rentenbeginn?",
				"Sind Ihnen Entnahmemöglichkeiten in der Aufschubphase (bzw. vor der Rentenphase) wichtig?",
				"Würden Sie zu Gunsten einer Kapitalgarantie zum Rentenbeginn eine eingeschränktere Flexibilität des Vorsorgeprodukts in Kauf nehmen?",
				"Wie wichtig ist Ihnen eine garantierte Mindestwertentwicklung während der Aufschubphase?"
			};

			// "wichtig" sets SEHR_WICHTIG and "unwichtig" sets WENIGER_WICHTIG.
			AntwortenWichtigWengigerWichtig = new ListJN<KeyValuePair<string, ProduktwunschStatus>>();
			AntwortenWichtigWengigerWichtig.add(new KeyValuePair<string, ProduktwunschStatus>("wichtig", ProduktwunschStatus.SEHR_WICHTIG));
			AntwortenWichtigWengigerWichtig.add(new KeyValuePair<string, ProduktwunschStatus>("unwichtig", ProduktwunschStatus.WENIGER_WICHTIG));

			// For the ja/nein question, "ja" maps to FLEXIBILITAET and "nein" to KAPITALGARANTIE.
			AntwortenRenteKapital = new ListJN<KeyValuePair<string, ProduktwunschStatus>>();
			AntwortenRenteKapital.add(new KeyValuePair<string, ProduktwunschStatus>("ja", ProduktwunschStatus.FLEXIBILITAET));
			AntwortenRenteKapital.add(new KeyValuePair<string, ProduktwunschStatus>("nein", ProduktwunschStatus.KAPITALGARANTIE));

			// One local is reused for each row, but each Add stores a freshly created object, so
			// the rows do not share state.
			Punkteverteilung punkte;

			PunkteSehrWichtig = new Dictionary<int, Punkteverteilung>();
			punkte = new Punkteverteilung();
			punkte.setGNP(0);
			punkte.setFKP(0);
			punkte.setGIR(3);
			PunkteSehrWichtig.Add(0, punkte);
			punkte = new Punkteverteilung();
			punkte.setGNP(0);
			punkte.setFKP(0);
			punkte.setGIR(3);
			PunkteSehrWichtig.Add(1, punkte);
			punkte = new Punkteverteilung();
			punkte.setGNP(2);
			punkte.setFKP(3);
			punkte.setGIR(1);
			PunkteSehrWichtig.Add(2, punkte);
			punkte = new Punkteverteilung();
			punkte.setGNP(3);
			punkte.setFKP(3);
			punkte.setGIR(0);
			PunkteSehrWichtig.Add(3, punkte);
			punkte = new Punkteverteilung();
			punkte.setGNP(0);
			punkte.setFKP(3);
			punkte.setGIR(2);
			PunkteSehrWichtig.Add(4, punkte);
			punkte = new Punkteverteilung();
			punkte.setGNP(2);
			punkte.setFKP(3);
			punkte.setGIR(0);
			PunkteSehrWichtig.Add(5, punkte);
			punkte = new Punkteverteilung();
			punkte.setGNP(2);
			punkte.setFKP(3);
			punkte.setGIR(2);
			PunkteSehrWichtig.Add(6, punkte);
			punkte = new Punkteverteilung();
			punkte.setGNP(0);
			punkte.setFKP(0);
			punkte.setGIR(2);
			PunkteSehrWichtig.Add(7, punkte);
			punkte = new Punkteverteilung();
			punkte.setGNP(3);
			punkte.setFKP(0);
			punkte.setGIR(2);
			PunkteSehrWichtig.Add(8, punkte);

			PunkteWenigerWichtig = new Dictionary<int, Punkteverteilung>();
			punkte = new Punkteverteilung();
			punkte.setGNP(2);
			punkte.setFKP(2);
			punkte.setGIR(0);
			PunkteWenigerWichtig.Add(0, punkte);
			punkte = new Punkteverteilung();
			punkte.setGNP(2);
			punkte.setFKP(3);
			punkte.setGIR(0);
			PunkteWenigerWichtig.Add(1, punkte);
			punkte = new Punkteverteilung();
			punkte.setGNP(1);
			punkte.setFKP(1);
			punkte.setGIR(2);
			PunkteWenigerWichtig.Add(2, punkte);
			punkte = new Punkteverteilung();
			punkte.setGNP(1);
			punkte.setFKP(1);
			punkte.setGIR(3);
			PunkteWenigerWichtig.Add(3, punkte);
			punkte = new Punkteverteilung();
			punkte.setGNP(3);
			punkte.setFKP(0);
			punkte.setGIR(1);
			PunkteWenigerWichtig.Add(4, punkte);
			punkte = new Punkteverteilung();
			punkte.setGNP(0);
			punkte.setFKP(0);
			punkte.setGIR(2);
			PunkteWenigerWichtig.Add(5, punkte);
			punkte = new Punkteverteilung();
			punkte.setGNP(2);
			punkte.setFKP(1);
			punkte.setGIR(1);
			PunkteWenigerWichtig.Add(6, punkte);
			punkte = new Punkteverteilung();
			punkte.setGNP(2);
			punkte.setFKP(3);
			punkte.setGIR(0);
			PunkteWenigerWichtig.Add(7, punkte);
			punkte = new Punkteverteilung();
			punkte.setGNP(1);
			punkte.setFKP(3);
			punkte.setGIR(0);
			PunkteWenigerWichtig.Add(8, punkte);
		}

		public static IDictionary<int, Punkteverteilung> getPunkteSehrWichtig()
		{
			// Returns the shared static dictionary itself, so changes made through it are seen by
			// every caller and every instance.
			return PunkteSehrWichtig;
		}

		public static IDictionary<int, Punkteverteilung> getPunkteWenigerWichtig()
		{
			return PunkteWenigerWichtig;
		}

		/**
 * Anzahl Fragen.
 * @return int
 */
		public static int getFrageCount()
		{
			// Nine with the current text list; valid question indexes run from 0 to this count
			// minus 1.
			return Produktwunsch.Fragen.Length;
		}

		/**
		 * Constructor for Produktwunsch.
		 */
		public Produktwunsch()
		{
		}


		/**
		 * @param frageIndex
		 */
		public Produktwunsch(int frageIndex)
		{
			// Stores the index without a range check; a bad value only fails later, when the text
			// is read.
			setFrageIndex(frageIndex);
		}

		/**
		 * Liefert den Fragetext.
		 * @return String
		 */
		public string getFrageText()
		{
			// Throws IndexOutOfRangeException when frageIndex lies outside 0 to 8.
			return Produktwunsch.Fragen[getFrageIndex()];
		}

		/**
		 * @param value
		 */
		public void setFrageIndex(int value)
		{
			this.frageIndex = value;
		}

		/**
		 * @return int
		 */
		public int getFrageIndex()
		{
			return frageIndex;
		}
		/**
		 * Setzt den status der Frage.
		 * @param value
		 */
		public void setFrageStatus(ProduktwunschStatus value)
		{
			frageStatus = value;
		}

		/**
		 * Liefert den Status der Frage.
		 * @return ProduktwunschStatus
		 */
		public ProduktwunschStatus getFrageStatus()
		{
			return frageStatus;
		}

		/**
		 * Liefert die möglichen Antworten.
		 * @return ListJN
		 */
		public IListJN<KeyValuePair<string, ProduktwunschStatus>> getMoeglicheAntworten()
		{
			// With nine questions this is index 7; every other index, including out-of-range ones,
			// gets the wichtig/unwichtig pair.
			if (frageIndex == Produktwunsch.Fragen.Length - 2) return AntwortenRenteKapital;
			return AntwortenWichtigWengigerWichtig;
		}

		/**
		* Gibt eine leere Punkteverteilung zurück.
		* @return Punkteverteilung
		*/
		public Punkteverteilung getPunkte()
		{
			// A new object on each call, so all three scores are 0 and changing it affects nothing
			// else.
			return new Punkteverteilung();
		}

		public int FrageIndex
		{
			get { return this.getFrageIndex(); }
			set { this.setFrageIndex(value); }
		}

		public ProduktwunschStatus FrageStatus
		{
			get { return this.getFrageStatus(); }
			set { this.setFrageStatus(value); }
		}
	}

	/// <summary>
	/// Three independent integer scores, all 0 until set; the getters, the setters and the
	/// properties all read and write the same fields.
	/// </summary>
	public class Punkteverteilung
	{
		private int gir;
		private int gnp;
		private int fkp;



		public void setGIR(int value)
		{
			gir = value;
		}


		public int getGIR()
		{
			return gir;
		}


		public void setGNP(int value)
		{
			gnp = value;
		}


		public int getGNP()
		{
			return gnp;
		}


		public void setFKP(int value)
		{
			fkp = value;
		}


		public int getFKP()
		{
			return fkp;
		}

		public int GIR
		{
			get { return this.getGIR(); }
			set { this.setGIR(value); }
		}

		public int GNP
		{
			get { return this.getGNP(); }
			set { this.setGNP(value); }
		}

		public int FKP
		{
			get { return this.getFKP(); }
			set { this.setFKP(value); }
		}

	}
}
