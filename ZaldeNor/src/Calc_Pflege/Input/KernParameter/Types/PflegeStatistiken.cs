/*
 * Holds fixed monthly care-home cost tables keyed by Bundesland, and tables of the share of people
 * needing care keyed by AlterVonBis age band, with one table for men and one for women. The
 * constructor creates the five maps and fills them once. The lookup getters read from those maps:
 * getPflegekosten picks an array slot by Pflegestufe, and getAnteilPflegebeduerftige picks the
 * men's or women's map by Geschlecht. The properties at the end let callers read or replace each
 * whole map, and later lookups then read the replacement.
 */
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;


namespace ZaldeNor.Calc_Pflege.Input.KernParameter.Types
{
    /// <summary>
    /// Quelle: PfStat2013
    /// </summary>
    public class PflegeStatistiken
    {

        /// <summary>
        /// Pflegekosten pro Monat, Bundesland
        /// Anteile für alle in Excel-Datei bereitgestellt, irrelevante auskommentiert    
        /// 	
        /// BW Stadt  	0,463	1.415,05	1.028,71	2.116,38	3.603,10
        /// BW Land	  	0,293	1.177,42	897,07	1.534,67	2.057,01
        /// Bayern	  	0,677	1.508,52	1.298,11	1.972,10	2.649,26
        /// Berlin	  	0,407	1.633,93	1.182,12	2.059,32	2.448,44
        /// Brandenburg	0,545	1.454,69	1.112,76	1.712,29	2.087,09
        /// Bremen	  	0,519	1.304,93	  973,29	1.671,49	2.167,10
        /// Hamburg	  	0,450	1.609,91	1.216,45	1.873,77	2.489,24
        /// Hessen	  	0,369	1.406,80	1.126,25	1.630,67	2.033,19
        /// MV	  	    0,486	1.398,77	1.112,05	1.689,33	2.453,99
        /// Niedersachsen	0,441	1.273,84	  999,26	1.552,27	1.745,82
        /// NRW	    	0,454	1.253,07	  961,81	1.572,10	1.950,35
        /// RLP	    	0,480	1.309,89	1.022,87	1.542,28	2.118,11
        /// Saarland	  	0,484	1.280,21	  964,82	1.564,79	--            
        /// Sachsen	  	0,436	1.174,97	  906,55	1.411,55	1.895,45
        /// Sachsen-Anhalt	0,606	1.176,58	  901,54	1.432,66	2.005,40
        /// SH	  	    0,270	1.245,74	1.001,74	1.496,92	--
        /// Thüringen	  	0,558	1.047,33	    771,20	1.231,61	1.609,98
        /// 
        /// </summary>
        private IMapJN<Bundesland, decimal[]> pflegekosten;

        /// <summary>
        /// Kosten für Verpflegung und Unterkunft pro Monat, Bundesland
        /// BW	41.000	26.100	25.100	113.800
        /// Bayern	46.800	31.000	31.000	141.000
        /// Berlin	40.800	24.500	37.100	92.600
        /// Brandenburg	40.000	21.600	26.800	109.500
        /// Bremen	26.400	12.500	22.200	58.200
        /// Hamburg	31.000	15.800	27.200	76.400
        /// Hessen	48.600	33.300	38.100	141.200
        /// MV	39.900	23.500	31.400	109.500
        /// Niedersachsen	37.000	21.500	23.900	123.200
        /// NRW	46.800	30.300	33.400	155.500
        /// RLP	42.100	27.700	38.300	124.800
        /// Saarland	43.900	32.200	47.800	87.000
        /// Sachsen	37.200	20.800	26.400	114.200
        /// Sachsen-Anhalt	35.800	20.800	24.100	112.200
        /// SH	42.200	27.300	26.600	137.400
        /// Thüringen	35.600	21.200	23.700	104.300
        /// </summary>
        private IMapJN<Bundesland, decimal> kostenVerpflegungUnterkunft;

        /// <summary>
        /// Investitionskosten pro Monat, Bundesland
        /// BW	  0,376
        /// Bayern	  0,345
        /// Berlin	  0,256
        /// Brandenburg	  0,355
        /// Bremen	  0,494
        /// Hamburg	  0,442
        /// Hessen	  0,047
        /// MV	  0,055
        /// Niedersachsen	  0,257
        /// NRW	  0,386
        /// RLP	  0,047
        /// Saarland	  0,465
        /// Sachsen	  0,394
        /// Sachsen-Anhalt	  0,292
        /// SH	  0,254
        /// Thüringen	  0,272
        /// </summary>
        private IMapJN<Bundesland, decimal> investitionskosten;

        /// <summary>
        /// Anteil der Männer, die pflegebedürftig sind
        /// von - bis	Anteil
        /// 0 - 15	0,019
        /// 15 - 45	0,030
        /// 45 - 50	0,048
        /// 50 - 55	0,089
        /// 55 - 65	0,166
        /// 65 - 80	0,286
        /// >=80	0,369
        /// </summary>
       private IMapJN<AlterVonBis, decimal> anteilPflegebeduerftigeMann;

       /// <summary>
       /// Anteil der Frauen, die pflegebedürftig sind
       /// von - bis	Anteil
       /// 0 - 15	0,016
       /// 15 - 45	0,027
       /// 45 - 50	0,047
       /// 50 - 55	0,105
       /// 55 - 65	0,229
       /// 65 - 80	0,419
       /// >=80	0,652
       /// </summary>
       private IMapJN<AlterVonBis, decimal> anteilPflegebeduerftigeFrau;


        /// <summary>
        /// initialisiert alle Maps
        /// </summary>
        public PflegeStatistiken()
        {
            // The maps must exist before the init calls below run, because every init method calls
            // put on these fields. Reversing the two blocks would make the first put throw a
            // NullReferenceException on a null field.
            pflegekosten = new MapJN<Bundesland, decimal[]>();
            kostenVerpflegungUnterkunft = new MapJN<Bundesland, decimal>();
            investitionskosten = new MapJN<Bundesland, decimal>();
            anteilPflegebeduerftigeMann = new MapJN<AlterVonBis, decimal>();
            anteilPflegebeduerftigeFrau = new MapJN<AlterVonBis, decimal>();

            // Each init method fills only its own map, so their order among themselves does not
            // change the result.
            initPflegekosten();
            initKostenVerpflegungUnterkunft();
            initInvestitionskosten();
            initAnteilPflegebeduerftigeMann();
            initAnteilPflegebeduerftigeFrau();
        }

        #region --------------------------------Getter-----------------------------
        /// <summary>
        /// Pflegekosten pro Monat (abhaengig von der Pflegestufe und dem Bundesland)
        /// </summary>
        /// 
        /// <param name="bundesland"></param>
        /// <param name="pflegestufe"></param>
        /// <returns></returns>
        public decimal getPflegekosten(Bundesland bundesland, Pflegestufe pflegestufe)
        {
            // The Pflegestufe selects the slot of the three-element array: STUFE1 reads index 0,
            // STUFE2 index 1 and STUFE3 index 2. Any other enum value falls through to the default
            // and gets the STUFE1 cost. For example, BERLIN with STUFE3 returns 2445.07, and
            // BERLIN with a value outside the three cases returns 1517.26.
            switch (pflegestufe)
            {
                case Pflegestufe.STUFE1:
                    // Only the Bundesland keys put in initPflegekosten have arrays, unless the
                    // Pflegekosten property has replaced the map. A replacement array shorter than
                    // three elements would throw IndexOutOfRangeException for the higher Stufen.
                    return pflegekosten.get(bundesland)[0];
             
                case Pflegestufe.STUFE2:
                    return pflegekosten.get(bundesland)[1];
                
                case Pflegestufe.STUFE3:
                    return pflegekosten.get(bundesland)[2];
                
                default:
                    return pflegekosten.get(bundesland)[0];
            }
        }

        /// <summary>
        /// Kosten fuer Verpflegung und Unterkunft pro Monat im Pflegeheim (abhaengig vom Bundesland)
        /// </summary>
        /// 
        /// <param name="bundesland"></param>
        /// 
        /// <returns></returns>
        public decimal getKostenVerpflegungUnterkunft(Bundesland bundesland)
        {
            // The amount is read directly with no adjustment. For example, BAYERN returns 646.61
            // and SACHSEN returns 456.0.
            return kostenVerpflegungUnterkunft.get(bundesland);
        }

        /// <summary>
        /// Investitionskosten pro Monat im Pflegeheim (abhaengig vom Bundesland)
        /// </summary>
        /// 
        /// <param name="bundesland"></param>
        /// 
        /// <returns></returns>
        public decimal getInvestitionskosten(Bundesland bundesland)
        {
            // The amount is read straight from the map filled in initInvestitionskosten. For
            // example, HESSEN returns 470.9 and BREMEN returns 255.66.
            return investitionskosten.get(bundesland);
        }

        /// <summary>
        /// Anteil der Maenner/Frauen im Alter von x-y, die pflegebeduerftig sind.
        /// </summary>
        /// 
        /// <param name="geschlecht"></param>
        /// <param name="alterVonBis"></param>
        /// 
        /// <returns></returns>
        public decimal getAnteilPflegebeduerftige(Geschlecht geschlecht, AlterVonBis alterVonBis)
        {
            // Only MAENNLICH selects the men's table. Every other Geschlecht value reads the
            // women's table. For example, AB80 gives 0.369 for MAENNLICH and 0.652 for any other
            // value.
            if (geschlecht == Geschlecht.MAENNLICH)
                return anteilPflegebeduerftigeMann.get(alterVonBis);
            else
                return anteilPflegebeduerftigeFrau.get(alterVonBis);
        }

        /// <summary>
        /// Anteil der Maenner im Alter von x-y, die pflegebeduerftig sind.
        /// </summary>
        /// <returns></returns>
        public IMapJN<AlterVonBis, decimal> getAnteilPflegebeduerftigeMann()
        {
            // This returns the field's map object itself. A put on the returned map therefore
            // changes what getAnteilPflegebeduerftige returns for men.
            return anteilPflegebeduerftigeMann;
        }

        /// <summary>
        /// Anteil der Frauen im Alter von x-y, die pflegebeduerftig sind.
        /// </summary>
        /// <returns></returns>
        public IMapJN<AlterVonBis, decimal> getAnteilPflegebeduerftigeFrau()
        {
            // This returns the field's map object itself, so changes made through it reach
            // getAnteilPflegebeduerftige for every non-MAENNLICH Geschlecht.
            return anteilPflegebeduerftigeFrau;
        }

        #endregion

        #region ------------------------------- Init ------------------------------------
        /// Pflegekosten pro Monat, Bundesland  
        /// BW Stadt  	0,463	1.415,05	1.028,71	2.116,38	3.603,10
        /// BW Land	  	0,293	1.177,42	897,07	1.534,67	2.057,01
        /// Bayern	  	0,677	1.508,52	1.298,11	1.972,10	2.649,26
        /// Berlin	  	0,407	1.633,93	1.182,12	2.059,32	2.448,44
        /// Brandenburg	0,545	1.454,69	1.112,76	1.712,29	2.087,09
        /// Bremen	  	0,519	1.304,93	  973,29	1.671,49	2.167,10
        /// Hamburg	  	0,450	1.609,91	1.216,45	1.873,77	2.489,24
        /// Hessen	  	0,369	1.406,80	1.126,25	1.630,67	2.033,19
        /// MV	  	    0,486	1.398,77	1.112,05	1.689,33	2.453,99
        /// Niedersachsen	0,441	1.273,84	  999,26	1.552,27	1.745,82
        /// NRW	    	0,454	1.253,07	  961,81	1.572,10	1.950,35
        /// RLP	    	0,480	1.309,89	1.022,87	1.542,28	2.118,11
        /// Saarland	  	0,484	1.280,21	  964,82	1.564,79	--            
        /// Sachsen	  	0,436	1.174,97	  906,55	1.411,55	1.895,45
        /// Sachsen-Anhalt	0,606	1.176,58	  901,54	1.432,66	2.005,40
        /// SH	  	    0,270	1.245,74	1.001,74	1.496,92	--
        /// Thüringen	  	0,558	1.047,33	    771,20	1.231,61	1.609,98

        private void initPflegekosten()
        {
            // Each array holds the costs for Stufe 1, 2 and 3 in that order, matching the indices
            // read in getPflegekosten. Every put creates its own array, so changing one
            // Bundesland's array does not affect another, even where two rows hold equal numbers.
            pflegekosten.put(Bundesland.BAYERN, new decimal[] { 1539.46m, 1976.61m, 2516.82m });
            pflegekosten.put(Bundesland.BERLIN, new decimal[] { 1517.26m, 2056.86m, 2445.07m });
            pflegekosten.put(Bundesland.BRANDENBURG, new decimal[] { 1201.41m, 1520.30m, 2032.54m });
            pflegekosten.put(Bundesland.BREMEN, new decimal[] { 1201.41m, 1520.30m, 2032.54m });
            // The keys are put in a fixed order here, but lookups go by key, so the order of these
            // seventeen calls does not affect any result.
            pflegekosten.put(Bundesland.BADEN_WUERTTEMBERG, new decimal[] { 1587.79m, 1975.09m, 2262.06m });
            pflegekosten.put(Bundesland.HAMBURG, new decimal[] { 1099.57m, 1754.69m, 2190.93m });
            pflegekosten.put(Bundesland.HESSEN, new decimal[] { 1311.15m, 1890.58m, 2474.26m });
            // LUENEBURGERHEIDE is filled like the other keys in all three Bundesland maps, so
            // lookups for it return values as well.
            pflegekosten.put(Bundesland.LUENEBURGERHEIDE, new decimal[] { 1370.74m, 1879.94m, 2388.22m });
            pflegekosten.put(Bundesland.MECKLENBURG_VORPOMMERN, new decimal[] { 1175.26m, 1540.98m, 1982.99m });
            pflegekosten.put(Bundesland.NIEDERSACHSEN, new decimal[] { 1296.26m, 1685.68m, 2084.22m });
            pflegekosten.put(Bundesland.NORDRHEIN_WESTFALEN, new decimal[] { 1378.64m, 1928.58m, 2500.10m });
            pflegekosten.put(Bundesland.RHEINLAND_PFALZ, new decimal[] { 1335.47m, 1730.37m, 2388.22m });
            pflegekosten.put(Bundesland.SCHLESWIG_HOLSTEIN, new decimal[] { 1331.52m, 1693.89m, 2060.51m });
            pflegekosten.put(Bundesland.SAARLAND, new decimal[] { 1435.18m, 1964.14m, 2487.02m });
            pflegekosten.put(Bundesland.SACHSEN, new decimal[] { 1088.62m, 1426.06m, 1918.54m });
            pflegekosten.put(Bundesland.SACHSEN_ANHALT, new decimal[] { 1150.94m, 1517.26m, 1808.50m });
            pflegekosten.put(Bundesland.THUERINGEN, new decimal[] { 1045.76m, 1423.94m, 1878.42m });
        }


        /// Kosten fuer Verpflegung und Unterkunft pro Monat im Pflegeheim (abhaengig vom Bundesland)
        ///BW	41.000	26.100	25.100	113.800
        ///Bayern	46.800	31.000	31.000	141.000
        ///Berlin	40.800	24.500	37.100	92.600
        ///Brandenburg	40.000	21.600	26.800	109.500
        ///Bremen	26.400	12.500	22.200	58.200
        ///Hamburg	31.000	15.800	27.200	76.400
        ///Hessen	48.600	33.300	38.100	141.200
        ///MV	39.900	23.500	31.400	109.500
        ///Niedersachsen	37.000	21.500	23.900	123.200
        ///NRW	46.800	30.300	33.400	155.500
        ///RLP	42.100	27.700	38.300	124.800
        ///Saarland	43.900	32.200	47.800	87.000
        ///Sachsen	37.200	20.800	26.400	114.200
        ///Sachsen-Anhalt	35.800	20.800	24.100	112.200
        ///SH	42.200	27.300	26.600	137.400
        ///Thüringen	35.600	21.200	23.700	104.300
        private void initKostenVerpflegungUnterkunft()
        {
            // Each value is a double literal cast to decimal. The explicit double-to-decimal
            // conversion keeps at most fifteen significant digits, so short literals like 646.61
            // arrive as the written amount.
            kostenVerpflegungUnterkunft.put(Bundesland.BAYERN, (decimal)646.61);
            kostenVerpflegungUnterkunft.put(Bundesland.BERLIN, (decimal)511.02);
            kostenVerpflegungUnterkunft.put(Bundesland.BRANDENBURG, (decimal)511.02);
            kostenVerpflegungUnterkunft.put(Bundesland.BREMEN, (decimal)515.89);
            kostenVerpflegungUnterkunft.put(Bundesland.BADEN_WUERTTEMBERG, (decimal)556.32);
            kostenVerpflegungUnterkunft.put(Bundesland.HAMBURG, (decimal)669.1);
            kostenVerpflegungUnterkunft.put(Bundesland.HESSEN, (decimal)698.9);
            kostenVerpflegungUnterkunft.put(Bundesland.LUENEBURGERHEIDE, (decimal)556.02);
            kostenVerpflegungUnterkunft.put(Bundesland.MECKLENBURG_VORPOMMERN, (decimal)484.58);
            kostenVerpflegungUnterkunft.put(Bundesland.NIEDERSACHSEN, (decimal)518.32);
            // The same seventeen Bundesland keys as in initPflegekosten are filled here, so any
            // key that has a Pflegekosten entry also has an entry in this map.
            kostenVerpflegungUnterkunft.put(Bundesland.NORDRHEIN_WESTFALEN, (decimal)856.67);
            kostenVerpflegungUnterkunft.put(Bundesland.RHEINLAND_PFALZ, (decimal)693.42);
            kostenVerpflegungUnterkunft.put(Bundesland.SCHLESWIG_HOLSTEIN, (decimal)635.06);
            kostenVerpflegungUnterkunft.put(Bundesland.SAARLAND, (decimal)700.42);
            kostenVerpflegungUnterkunft.put(Bundesland.SACHSEN, (decimal)456.0);
            kostenVerpflegungUnterkunft.put(Bundesland.SACHSEN_ANHALT, (decimal)488.22);
            kostenVerpflegungUnterkunft.put(Bundesland.THUERINGEN, (decimal)575.78);
        }

        /// Investitionskosten pro Monat im Pflegeheim (abhaengig vom Bundesland)
        /// BW	  37.605
        /// Bayern	  34.474
        /// Berlin	  25.566
        /// Brandenburg	  35.538
        /// Bremen	  49.491
        /// Hamburg	  44.262
        /// Hessen	  4.709
        /// MV	  5.340
        /// Niedersachsen	  25.688
        /// NRW	  38.736
        /// RLP	  4.937
        /// Saarland	  48.488
        /// Sachsen	  39.368
        /// Sachsen-Anhalt	  29.434
        /// SH	  25.414
        /// Thüringen	  27.208
        private void initInvestitionskosten()
        {
            // This map also receives the same seventeen keys, one monthly amount per Bundesland,
            // read back unchanged by getInvestitionskosten.
            investitionskosten.put(Bundesland.BAYERN, (decimal)376.05);
            investitionskosten.put(Bundesland.BERLIN, (decimal)344.74);
            investitionskosten.put(Bundesland.BRANDENBURG, (decimal)344.74);
            investitionskosten.put(Bundesland.BREMEN, (decimal)255.66);
            investitionskosten.put(Bundesland.BADEN_WUERTTEMBERG, (decimal)355.38);
            investitionskosten.put(Bundesland.HAMBURG, (decimal)494.91);
            investitionskosten.put(Bundesland.HESSEN, (decimal)470.9);
            investitionskosten.put(Bundesland.LUENEBURGERHEIDE, (decimal)442.62);
            investitionskosten.put(Bundesland.MECKLENBURG_VORPOMMERN, (decimal)256.88);
            investitionskosten.put(Bundesland.NIEDERSACHSEN, (decimal)493.7);
            investitionskosten.put(Bundesland.NORDRHEIN_WESTFALEN, (decimal)484.88);
            investitionskosten.put(Bundesland.RHEINLAND_PFALZ, (decimal)393.68);
            investitionskosten.put(Bundesland.SCHLESWIG_HOLSTEIN, (decimal)442.32);
            investitionskosten.put(Bundesland.SAARLAND, (decimal)465.12);
            investitionskosten.put(Bundesland.SACHSEN, (decimal)292.14);
            investitionskosten.put(Bundesland.SACHSEN_ANHALT, (decimal)254.14);
            investitionskosten.put(Bundesland.THUERINGEN, (decimal)272.08);
        }


       /// Anteil der Maenner, die pflegebeduerftig sind
       /// von - bis	Anteil
       /// ----------------------
       /// 0 - 15	0,019
       /// 15 - 45	0,030
       /// 45 - 50	0,048
       /// 50 - 55	0,089
       /// 55 - 65	0,166
       /// 65 - 80	0,286
       /// >=80	0,369
       private void initAnteilPflegebeduerftigeMann()
       {
           // There are seven age bands running from ALTER0bis14 up to the open-ended AB80. The
           // values rise with age, for example from 0.019 in the youngest band to 0.369 in AB80.
           anteilPflegebeduerftigeMann.put(AlterVonBis.ALTER0bis14, (decimal)0.019);
           anteilPflegebeduerftigeMann.put(AlterVonBis.ALTER15BIS44, (decimal)0.03);
           anteilPflegebeduerftigeMann.put(AlterVonBis.ALTER45BIS49, (decimal)0.048);
           anteilPflegebeduerftigeMann.put(AlterVonBis.ALTER50BIS54, (decimal)0.089);
           anteilPflegebeduerftigeMann.put(AlterVonBis.ALTER55BIS64, (decimal)0.166);
           anteilPflegebeduerftigeMann.put(AlterVonBis.ALTER65BIS79, (decimal)0.286);
           anteilPflegebeduerftigeMann.put(AlterVonBis.AB80, (decimal)0.369);
       }


       /// Anteil der Frauen, die pflegebeduerftig sind
       /// von - bis	Anteil
       /// --------------------------------------------------
       /// 0 - 15	0,016
       /// 15 - 45	0,027
       /// 45 - 50	0,047
       /// 50 - 55	0,105
       /// 55 - 65	0,229
       /// 65 - 80	0,419
       /// >=80	0,652
       private void initAnteilPflegebeduerftigeFrau()
       {
           // The women's table uses the same seven AlterVonBis keys as the men's table. Both
           // branches of getAnteilPflegebeduerftige can therefore answer any of these bands, for
           // example 0.229 here against 0.166 for men at ALTER55BIS64.
           anteilPflegebeduerftigeFrau.put(AlterVonBis.ALTER0bis14, (decimal)0.016);
           anteilPflegebeduerftigeFrau.put(AlterVonBis.ALTER15BIS44, (decimal)0.027);
           anteilPflegebeduerftigeFrau.put(AlterVonBis.ALTER45BIS49, (decimal)0.047);
           anteilPflegebeduerftigeFrau.put(AlterVonBis.ALTER50BIS54, (decimal)0.105);
           anteilPflegebeduerftigeFrau.put(AlterVonBis.ALTER55BIS64, (decimal)0.229);
           anteilPflegebeduerftigeFrau.put(AlterVonBis.ALTER65BIS79, (decimal)0.419);
           anteilPflegebeduerftigeFrau.put(AlterVonBis.AB80, (decimal)0.652);

       }
        #endregion

        #region Getter/Setter
        /// <summary>
        /// The setter swaps the whole map, and getPflegekosten reads the field on each call, so a
        /// new map takes effect at once. Assigning null makes later getPflegekosten calls throw
        /// NullReferenceException.
        /// </summary>
        public IMapJN<Bundesland, decimal[]> Pflegekosten
        {
            get { return pflegekosten; }
            set { pflegekosten = value; }
        }

        /// <summary>
        /// Replacing this map changes what getKostenVerpflegungUnterkunft returns from the next
        /// call onward.
        /// </summary>
        public IMapJN<Bundesland, decimal> KostenVerpflegungUnterkunft
        {
            get { return kostenVerpflegungUnterkunft; }
            set { kostenVerpflegungUnterkunft = value; }
        }

        /// <summary>
        /// Replacing this map changes what getInvestitionskosten returns from the next call onward.
        /// </summary>
        public IMapJN<Bundesland, decimal> Investitionskosten
        {
            get { return investitionskosten; }
            set { investitionskosten = value; }
        }

        /// <summary>
        /// This is the same field that getAnteilPflegebeduerftigeMann returns and that
        /// getAnteilPflegebeduerftige reads for MAENNLICH, so a replacement affects both.
        /// </summary>
        public IMapJN<AlterVonBis, decimal> AnteilPflegebeduerftigeMann
        {
            get { return anteilPflegebeduerftigeMann; }
            set { anteilPflegebeduerftigeMann = value; }
        }

        /// <summary>
        /// This is the same field that getAnteilPflegebeduerftigeFrau returns and that
        /// getAnteilPflegebeduerftige reads for every other Geschlecht.
        /// </summary>
        public IMapJN<AlterVonBis, decimal> AnteilPflegebeduerftigeFrau
        {
            get { return anteilPflegebeduerftigeFrau; }
            set { anteilPflegebeduerftigeFrau = value; }
        }

        #endregion
    }


}
