/*
 * Migrates one customer's XML data files to a newer data layout, one customer GUID per call to
 * Convert. Convert runs eight steps in a fixed order. Each file-level step reads the customer
 * index KundenInfo.xml read-only, finds the entries whose KundenGuid equals the argument, loads
 * that customer's own XML file into an editable XmlDocument, rewrites nodes and saves the file
 * back before the next step starts. Old flat nodes are folded into new grouped containers, with
 * fixed defaults where a source node is absent, and most container steps skip work when the new
 * node already exists. The last step strips Text elements and writes the target data level into
 * every scenario file of the customer.
 */
using System;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Config.Entities.Types;
using System.Xml;
using System.Xml.XPath;
using EvraRia.IO;
using EvraRia.Util;
using Common_Base_Calc.Types.Enums;

namespace Common_Core.DatenKonvertierung
{
	/// <summary>
	/// Konvertiert XML-Dateien auf den Datenstand 01.06.2012
	/// </summary>
	public class ConvertToDatenstand20120601_XML : ConvertToDatenstandYYYYMMDD
	{
		/// <summary>
		/// DatenstandConvertierung
		/// </summary>
		public ConvertToDatenstand20120601_XML()
		{
			// Stores the target data level in the base class; UpdateToDatenstand reads it back
			// through getDatenStandToConvert and writes it into every scenario file.
			setDatenStandToConvert(new DateTimeJN(2012, 6, 1));
		}

		/// <summary>
		/// Runs the steps on the customer file of strKundenGuid; kundeKlassenName is the name of
		/// the root element and is the first step of every XPath. The order matters: income and
		/// child allowances are converted while their nodes still sit at the old flat places, the
		/// restructuring step then moves them under Interessent and Ehegatte, and the Grunddaten
		/// and Lohnsteuer steps search with // so they find the nodes wherever that move left them.
		/// </summary>
		public override void Convert(string kundeKlassenName, string strKundenGuid)
		{
			// Every step saves its own result. If one step throws, the files keep the changes of
			// the earlier steps, and the later steps, including the final data level update, do
			// not run.
			try
			{
				// 1. Berechnungsparameter-Werte umrechnen
				ConvertBerechnungsParameter(kundeKlassenName, strKundenGuid);

				// 2. Einnahmen
				ConvertEinnahmen(kundeKlassenName, strKundenGuid);

				// 3. Kinderfreibetrag
				ConvertKinder(kundeKlassenName, strKundenGuid);

				// 4. VIPA
				ConvertKundenStruktur(kundeKlassenName, strKundenGuid);
				
				// 5. GesetzlicheRente
				ConvertGesetzlicheRente(kundeKlassenName, strKundenGuid);
				
				// 6. Grunddaten
				ConvertGrunddaten(strKundenGuid);
								
				// 7. Lohnsteuerfreibetrag & Hinzuzurechnendes einkommen
				ConvertLohnsteuer(strKundenGuid);
								
				// 8. UpdateToDatenstand
				UpdateToDatenstand(strKundenGuid);
			}
			catch (Exception e)
			{
				// The exception is only written to the debug log; Convert returns normally, so the
				// caller gets no signal that the conversion stopped.
				AppContextProvider.getApplicationContext().getLogger().debug("Fehler bei Datenkonvertierung ConvertToDatenstand20120601_XML -> Exception: ", e);
			}
		}
		
		/// <summary>
		/// Multiplies every Lohnsteuerfreibetrag and Lohnsteuerhinzurechnungsbetrag in the customer
		/// file by 12, so for example 150 becomes 1800. It runs after ConvertKundenStruktur has
		/// moved these nodes under Interessent, which is why the search uses // instead of a fixed
		/// path. Unlike the container steps, it looks for no existing new-format node before
		/// changing values, so each call scales the stored values again.
		/// </summary>
		private void ConvertLohnsteuer(string strKundenGuid)
		{
			// XPathDocument gives a read-only view of the customer index; only the matching
			// customer's own file is changed.
			XPathDocument xpd1 = new XPathDocument(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + "KundenInfo.xml");

			XPathNavigator xpn1 = xpd1.CreateNavigator();

			// The customer file is processed once for each KundenInformationen entry whose
			// KundenGuid equals the argument. An entry without a KundenGuid child makes
			// SelectSingleNode return null, and the .Value access then throws, which ends Convert.
			XPathNodeIterator xpi = xpn1.Select("Kunden/KundenInfo/KundenInformationen");
			while (xpi.MoveNext())
			{
				string strKundenGuidNode = xpi.Current.SelectSingleNode("KundenGuid").Value;

				if (strKundenGuidNode.Equals(strKundenGuid))
				{
					XmlDocument docKunde = new XmlDocument();
					// With no resolver, Load does not fetch external resources such as DTDs or
					// external entities referenced by the file.
					docKunde.XmlResolver = null;
					// The customer file lives in a folder named after the GUID and is itself named
					// GUID.xml below the common customer data path.
					docKunde.Load(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + strKundenGuid + FileUtilJN.SEPARATOR + strKundenGuid + ".xml");

					// A navigator created from an XmlDocument is editable, so SetTypedValue,
					// AppendChild and DeleteSelf change the loaded document directly.
					XPathNavigator xPathNavigator = docKunde.CreateNavigator();
					XPathNodeIterator xpi2 = xPathNavigator.Select("//Lohnsteuerfreibetrag");
					while (xpi2.MoveNext())
					{
						// ValueAsDouble throws a FormatException on empty or non-numeric content,
						// which aborts the remaining steps through the catch in Convert.
						double value = xpi2.Current.ValueAsDouble;
						xpi2.Current.SetTypedValue(value * 12);
					}
					xpi2 = xPathNavigator.Select("//Lohnsteuerhinzurechnungsbetrag");
					while (xpi2.MoveNext())
					{
						double value = xpi2.Current.ValueAsDouble;
						xpi2.Current.SetTypedValue(value * 12);
					}
					
					// Saving to the same path overwrites the file that was loaded.
					docKunde.Save(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + strKundenGuid + FileUtilJN.SEPARATOR + strKundenGuid + ".xml");
				}
			}
		}
		
		/// <summary>
		/// Renames Ausbildungsjahre to AnzahlSchulHochschuljahreUeber17 in every Grunddaten node,
		/// including the ones under Interessent and Ehegatte after the restructuring.
		/// </summary>
		private void ConvertGrunddaten(string strKundenGuid)
		{
			XPathDocument xpd1 = new XPathDocument(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + "KundenInfo.xml");

			XPathNavigator xpn1 = xpd1.CreateNavigator();

			XPathNodeIterator xpi = xpn1.Select("Kunden/KundenInfo/KundenInformationen");
			while (xpi.MoveNext())
			{
				string strKundenGuidNode = xpi.Current.SelectSingleNode("KundenGuid").Value;

				if (strKundenGuidNode.Equals(strKundenGuid))
				{
					XmlDocument docKunde = new XmlDocument();
					docKunde.XmlResolver = null;
					docKunde.Load(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + strKundenGuid + FileUtilJN.SEPARATOR + strKundenGuid + ".xml");

					XPathNavigator xPathNavigator = docKunde.CreateNavigator();
					XmlNamespaceManager manager = new XmlNamespaceManager(xPathNavigator.NameTable);
					manager.AddNamespace("xsi", "http://www.w3.org/2001/XMLSchema-instance");
					XPathNodeIterator xpiEL = xPathNavigator.Select("//Grunddaten");
					while (xpiEL.MoveNext())
					{
						// MoveDaten appends the renamed node as the last child of Grunddaten and
						// deletes the old one. A Grunddaten without Ausbildungsjahre is left
						// unchanged, so a second run changes nothing here.
						MoveDaten(xpiEL.Current, "AnzahlSchulHochschuljahreUeber17", "Ausbildungsjahre");
					}
					
					docKunde.Save(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + strKundenGuid + FileUtilJN.SEPARATOR + strKundenGuid + ".xml");
				}
			}
		}
		
		/// <summary>
		/// For every statutory pension entry in the customer's VersorgungswegListe, adds the
		/// VorgabeGesetzlicheRente choice if it is missing and renames three old amount nodes to
		/// their new names through MoveDaten.
		/// </summary>
		private void ConvertGesetzlicheRente(string kundeKlassenName, string strKundenGuid)
		{
			XPathDocument xpd1 = new XPathDocument(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + "KundenInfo.xml");

			XPathNavigator xpn1 = xpd1.CreateNavigator();

			XPathNodeIterator xpi = xpn1.Select("Kunden/KundenInfo/KundenInformationen");
			while (xpi.MoveNext())
			{
				string strKundenGuidNode = xpi.Current.SelectSingleNode("KundenGuid").Value;

				if (strKundenGuidNode.Equals(strKundenGuid))
				{
					XmlDocument docKunde = new XmlDocument();
					docKunde.XmlResolver = null;
					docKunde.Load(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + strKundenGuid + FileUtilJN.SEPARATOR + strKundenGuid + ".xml");

					XPathNavigator xPathNavigator = docKunde.CreateNavigator();
					XmlNamespaceManager manager = new XmlNamespaceManager(xPathNavigator.NameTable);
					manager.AddNamespace("xsi", "http://www.w3.org/2001/XMLSchema-instance");
					// The predicate compares the xsi:type attribute, so the xsi prefix has to be
					// registered with the manager passed to Select; without it the query throws an
					// XPathException about an undefined prefix.
					XPathNodeIterator xpiEL = xPathNavigator.Select(kundeKlassenName + "/Versorgungssituation/VersorgungswegListe/VersorgungswegBestand[@xsi:type='GesetzlicheRente']", manager);
					while (xpiEL.MoveNext())
					{
						// Neue Werte der VorgabeGesetzlicheRente HINZUfügen
						if(xpiEL.Current.SelectSingleNode("VorgabeGesetzlicheRente") == null)
						{
							// The choice is derived from the old Berechnet flag: true or 1 gives
							// BERECHNUNG, false or 0 gives INDIVIDUELL. If Berechnet is missing,
							// SelectSingleNode returns null and the access throws, aborting
							// Convert. Skipping entries that already have VorgabeGesetzlicheRente
							// keeps a second run from adding a duplicate.
							if(xpiEL.Current.SelectSingleNode("Berechnet").ValueAsBoolean)
							{
								xpiEL.Current.AppendChild("<VorgabeGesetzlicheRente>BERECHNUNG</VorgabeGesetzlicheRente>");
							}
							else
							{
								xpiEL.Current.AppendChild("<VorgabeGesetzlicheRente>INDIVIDUELL</VorgabeGesetzlicheRente>");
							}
						}
						
						// GesetzlicheVolleErwerbsminderungsRenteProJahr -> BekannteGesetzlicheVolleErwerbsminderungsrente
						MoveDaten(xpiEL.Current, "BekannteGesetzlicheVolleErwerbsminderungsrente", "GesetzlicheVolleErwerbsminderungsRenteProJahr");

						// GesetzlicheWitwenRenteProJahr -> BekannteGesetzlicheRentenhoeheWitwenrente
						MoveDaten(xpiEL.Current, "BekannteGesetzlicheRentenhoeheWitwenrente", "GesetzlicheWitwenRenteProJahr");
						
						// BruttorenteStartJahr -> BekannteGesetzlicheAltersrente
						MoveDaten(xpiEL.Current, "BekannteGesetzlicheAltersrente", "BruttorenteStartJahr");
					}
					
					docKunde.Save(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + strKundenGuid + FileUtilJN.SEPARATOR + strKundenGuid + ".xml");
				}
			}
		}
		
		/// <summary>
		/// Renames the child nodeAlt of navigator to nodeNeu by appending a rebuilt copy as the
		/// last child and deleting the old node; nothing happens when nodeAlt is absent. A node
		/// with element children is rebuilt as nodeNeu/Value holding only the text of its first
		/// child. For example, GesetzlicheWitwenRenteProJahr containing Value 9000 becomes
		/// BekannteGesetzlicheRentenhoeheWitwenrente containing Value 9000, and any further
		/// children are dropped. A leaf node keeps its text directly.
		/// </summary>
		private void MoveDaten(XPathNavigator navigator, string nodeNeu, string nodeAlt)
		{
			// nodeAlt is a relative path, so only direct children of navigator are examined.
			XPathNavigator xpath = navigator.SelectSingleNode(nodeAlt);
			
			if(xpath != null)
			{
				if(xpath.SelectChildren(XPathNodeType.Element).Count > 0)
				{
					// Cloning keeps xpath on the old node, so DeleteSelf below removes the old
					// node and not its first child.
					XPathNavigator firstChild = xpath.Clone();
					if(firstChild.MoveToFirstChild())
					{
						navigator.AppendChild("<" + nodeNeu + "><Value>" + firstChild.Value + "</Value></" + nodeNeu +">");
					}
				}
				else
				{
					navigator.AppendChild("<" + nodeNeu + ">" + xpath.Value + "</" + nodeNeu +">");
				}
				// The old node is deleted in both branches, after its value has been copied into
				// the new element.
				xpath.DeleteSelf();
			}
		}
		
		/// <summary>
		/// Replaces the old child allowance counts with a pair of factors on each child, P1 for the
		/// customer and P2 for the spouse. The counts from Kinderfreibetrag and
		/// Ehegatte/Kinderfreibetrag are handed out to the children in document order: a whole unit
		/// from the customer first, then from the spouse, then halves from whoever has a remainder.
		/// Example with counts 1.5 and 0.5 and three children: the first child gets 1 and 0, the
		/// second 0.5 and 0.5, and the third 0 and 0.
		/// </summary>
		private void ConvertKinder(string kundeKlassenName, string strKundenGuid)
		{
			XPathDocument xpd1 = new XPathDocument(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + "KundenInfo.xml");

			XPathNavigator xpn1 = xpd1.CreateNavigator();

			XPathNodeIterator xpi = xpn1.Select("Kunden/KundenInfo/KundenInformationen");
			while (xpi.MoveNext())
			{
				string strKundenGuidNode = xpi.Current.SelectSingleNode("KundenGuid").Value;

				if (strKundenGuidNode.Equals(strKundenGuid))
				{
					XmlDocument docKunde = new XmlDocument();
					docKunde.XmlResolver = null;
					docKunde.Load(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + strKundenGuid + FileUtilJN.SEPARATOR + strKundenGuid + ".xml");

					XPathNavigator xPathNavigator = docKunde.CreateNavigator();
										
					// Kinderfreibetrag is read as a direct child of the root, next to Kinder. A
					// missing count node counts as 0.
					XPathNodeIterator xpiEL = xPathNavigator.Select(kundeKlassenName + "/Kinder/Kind");
					XPathNavigator kinderfreibetrag = xPathNavigator.SelectSingleNode(kundeKlassenName + "/Kinderfreibetrag");
					// The counts are doubles so that half allowances such as 0.5 can be split off.
					double iKinderfreibetrag = 0;
					if(kinderfreibetrag != null)
					{
						// in Knoten Kinder
						iKinderfreibetrag = kinderfreibetrag.ValueAsDouble;
						// The count node is removed once its value is read; the factors written
						// onto the children below take its place.
						kinderfreibetrag.DeleteSelf();
					}
					
					XPathNavigator kinderfreibetragEhepartner = xPathNavigator.SelectSingleNode(kundeKlassenName + "/Ehegatte/Kinderfreibetrag");
					double kinderfreibetragEhepartnerDouble = 0;
					if(kinderfreibetragEhepartner != null)
					{
						// in Knoten Kinder - falls in alten Daten
						kinderfreibetragEhepartnerDouble = kinderfreibetragEhepartner.ValueAsDouble;
						kinderfreibetragEhepartner.DeleteSelf();
					}
										
					while (xpiEL.MoveNext())
					{
						XPathNavigator xpnKind = xpiEL.Current;
						// A whole remaining unit goes entirely to the customer, giving factors 1
						// and 0, and one unit is used up.
						if(iKinderfreibetrag >= 1)
						{
							xpnKind.AppendChild("<KinderfreibetragFaktorP1>1</KinderfreibetragFaktorP1>");
							xpnKind.AppendChild("<KinderfreibetragFaktorP2>0</KinderfreibetragFaktorP2>");
							
							iKinderfreibetrag--;
						}
						else if(kinderfreibetragEhepartnerDouble >= 1)
						{
							// Reached only when the customer has less than one unit left; the
							// spouse then gives a whole unit.
							xpnKind.AppendChild("<KinderfreibetragFaktorP1>0</KinderfreibetragFaktorP1>");
							xpnKind.AppendChild("<KinderfreibetragFaktorP2>1</KinderfreibetragFaktorP2>");
							
							kinderfreibetragEhepartnerDouble--;
						}
						else if(iKinderfreibetrag > 0 || kinderfreibetragEhepartnerDouble > 0)
						{
							// Reached when both remainders are below one and at least one is
							// positive. Each side with a positive remainder gives 0.5 and the
							// other side writes 0. A remainder such as 0.3 still gives 0.5 and
							// drops to -0.2, after which that side counts as used up.
							if(iKinderfreibetrag > 0)
							{
							xpnKind.AppendChild("<KinderfreibetragFaktorP1>0.5</KinderfreibetragFaktorP1>");
							iKinderfreibetrag -= 0.5;
							}
							else
							{
								xpnKind.AppendChild("<KinderfreibetragFaktorP1>0</KinderfreibetragFaktorP1>");
							}
							
							if(kinderfreibetragEhepartnerDouble > 0 )
							{
								xpnKind.AppendChild("<KinderfreibetragFaktorP2>0.5</KinderfreibetragFaktorP2>");
								kinderfreibetragEhepartnerDouble -= 0.5;
							}
							else
							{
								xpnKind.AppendChild("<KinderfreibetragFaktorP2>0</KinderfreibetragFaktorP2>");
							}
						}
						else
						{
							// Both allowances are used up or were never present, so the child gets
							// 0 and 0.
							xpnKind.AppendChild("<KinderfreibetragFaktorP1>0</KinderfreibetragFaktorP1>");
							xpnKind.AppendChild("<KinderfreibetragFaktorP2>0</KinderfreibetragFaktorP2>");
						}
						
						// The old single per-child factor is removed, if present, after the new
						// pair has been written.
						XPathNavigator kinderfreibetragFaktorAlt = xpnKind.SelectSingleNode("KinderfreibetragFaktor");
						if(kinderfreibetragFaktorAlt != null)
						{
							kinderfreibetragFaktorAlt.DeleteSelf();
						}
					}
					
					docKunde.Save(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + strKundenGuid + FileUtilJN.SEPARATOR + strKundenGuid + ".xml");
				}
			}
		}

		/// <summary>
		/// Moves the flat return and cost parameters of pension products and capital products into
		/// one container per product. Each group is handled only when its parent parameter node
		/// exists; the helpers select that parent again themselves and rely on it being present.
		/// </summary>
		private void ConvertBerechnungsParameter(string kundeKlassenName, string strKundenGuid)
		{
			XPathDocument xpd1 = new XPathDocument(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + "KundenInfo.xml");

			XPathNavigator xpn1 = xpd1.CreateNavigator();
			
			XPathNodeIterator xpi = xpn1.Select("Kunden/KundenInfo/KundenInformationen");
			while (xpi.MoveNext())
			{
				string strKundenGuidNode = xpi.Current.SelectSingleNode("KundenGuid").Value;
				
				if (strKundenGuidNode.Equals(strKundenGuid))
				{
					XmlDocument docKunde = new XmlDocument();
					docKunde.XmlResolver = null;
					docKunde.Load(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + strKundenGuid + FileUtilJN.SEPARATOR + strKundenGuid + ".xml");

					XPathNavigator xPathNavigator = docKunde.CreateNavigator();
					XPathNavigator xpnRentenprodukte = xPathNavigator.SelectSingleNode(kundeKlassenName + "/Berechnungsparameter/RentenprodukteParameter");
					if(xpnRentenprodukte != null)
					{
						// Basisrente convert (Renditen)
						ConvertRenditeProProdukt("Basisrente", docKunde, kundeKlassenName, Common_Base_Calc.Types.Enums.Rententyp.BASISRENTE);
						
						// Riester convert (Renditen)
						ConvertRenditeProProdukt("Riester", docKunde, kundeKlassenName, Common_Base_Calc.Types.Enums.Rententyp.RIESTER);
						
						// PrivateRente convert (Renditen)
						ConvertRenditeProProdukt("PrivateRente", docKunde, kundeKlassenName, Common_Base_Calc.Types.Enums.Rententyp.PRIVATERENTE);
						
						// BAV_DV convert (Renditen)
						ConvertRenditeProProdukt("BAV_DV", docKunde, kundeKlassenName, Common_Base_Calc.Types.Enums.Rententyp.BAV_DV);
						
						// BAV_PK convert (Renditen)
						ConvertRenditeProProdukt("BAV_PK", docKunde, kundeKlassenName, Common_Base_Calc.Types.Enums.Rententyp.BAV_PK);
						
						// BAV_PF convert (Renditen)
						ConvertRenditeProProdukt("BAV_PF", docKunde, kundeKlassenName, Common_Base_Calc.Types.Enums.Rententyp.BAV_PF);
						
						// BAV_UK convert (Renditen)
						ConvertRenditeProProdukt("BAV_UK", docKunde, kundeKlassenName, Common_Base_Calc.Types.Enums.Rententyp.BAV_UK);
						
						// BAV_DZ convert (Renditen)
						ConvertRenditeProProdukt("BAV_DZ", docKunde, kundeKlassenName, Common_Base_Calc.Types.Enums.Rententyp.BAV_DZ);
					}

					// Capital products are checked independently of pension products, so a file
					// with only one of the two parameter groups still gets that group converted.
					XPathNavigator xpnKapitalprodukte = xPathNavigator.SelectSingleNode(kundeKlassenName + "/Berechnungsparameter/KapitalprodukteParameter");
					if(xpnKapitalprodukte != null)
					{
						// Investmentfonds 1 (ehem. Aktie) convert (Renditen)
						ConvertKapitalProProduktInvestmentfonds("Investmentfonds1", docKunde, kundeKlassenName, Common_Base_Calc.Types.Enums.Rententyp.AKTIENFONDS);
						
						// Investmentfonds 2 convert (Renditen)
						ConvertKapitalProProduktInvestmentfonds("Investmentfonds2", docKunde, kundeKlassenName, Common_Base_Calc.Types.Enums.Rententyp.RENTENFONDS);
						
						// Investmentfonds 3 convert (Renditen)
						ConvertKapitalProProduktInvestmentfonds("Investmentfonds3", docKunde, kundeKlassenName, Common_Base_Calc.Types.Enums.Rententyp.IMMOBILIENFONDS);
						
						// LV-Produkte convert (Renditen)
						ConvertKapitalProProduktLV(docKunde, kundeKlassenName);
					}
					
					// One save writes all product conversions made on the in-memory document.
					docKunde.Save(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + strKundenGuid + FileUtilJN.SEPARATOR + strKundenGuid + ".xml");
				}
			}
		}
		
		/// <summary>
		/// Builds LVProduktvariante1 and LVProduktvariante2 under KapitalprodukteParameter. Variant
		/// 1 takes its gross return from BruttorenditeKapitalLebensversicherung and variant 2 from
		/// BruttorenditeFondsgebundeneLebensversicherung, and both take costs and distribution from
		/// nodes suffixed with their number. Each source node that is present is deleted after its
		/// text is copied; missing ones become 0, or 5 for Verteilung.
		/// </summary>
		private void ConvertKapitalProProduktLV(XmlDocument docKunde, string kundeKlassenName)
		{
			XPathNavigator xpn = docKunde.CreateNavigator();

			// Convert KAPITAL_LV, FONDS_LV -> LVProdukt1, LVProdukt2
			XPathNavigator xpnKapitalprodukteParameter = xpn.SelectSingleNode(kundeKlassenName + "/Berechnungsparameter/KapitalprodukteParameter");
			// falls noch nicht convertiert
			for(int i = 1; i <= 2; i++)
			{
				// A variant that already exists is skipped, so a second run leaves it, and any
				// remaining source nodes for it, untouched.
				if(xpnKapitalprodukteParameter.SelectSingleNode("LVProduktvariante" + i) == null)
				{
					xpnKapitalprodukteParameter.AppendChild("<LVProduktvariante" + i + "></LVProduktvariante" + i + ">");
					// AppendChild(string) returns nothing, so the new empty container is found
					// again by its full path from a fresh root navigator.
					xpn = docKunde.CreateNavigator();
					XPathNavigator xpnNewLVProducts = xpn.SelectSingleNode(kundeKlassenName + "/Berechnungsparameter/KapitalprodukteParameter/LVProduktvariante" + i);
					
					XPathNavigator xpnKapitalprodukt = null;
					// Here i can only be 1 or 2, so one of the two cases always picks the gross
					// return source.
					switch (i) {
						case 1: 
							xpnKapitalprodukt = xpnKapitalprodukteParameter.SelectSingleNode("BruttorenditeKapitalLebensversicherung");
							break;
						case 2: 
							xpnKapitalprodukt = xpnKapitalprodukteParameter.SelectSingleNode("BruttorenditeFondsgebundeneLebensversicherung");
							break;
					}
					XPathNavigator verwaltungskostenLV = xpnKapitalprodukteParameter.SelectSingleNode("VerwaltungskostenLVProduktvariante" + i);
					XPathNavigator abschlusskostenLV = xpnKapitalprodukteParameter.SelectSingleNode("AbschlusskostenLVProduktvariante" + i);
					XPathNavigator verteilungLV = xpnKapitalprodukteParameter.SelectSingleNode("VerteilungLVProduktvariante" + i);
					
					// The four values are written as sibling elements directly inside the
					// container, in the order Bruttorendite, Verwaltungskosten, Abschlusskosten,
					// Verteilung.
					string xmlString = "<Bruttorendite>";
					if(xpnKapitalprodukt != null) 
					{
						xmlString += xpnKapitalprodukt.Value;
						xpnKapitalprodukt.DeleteSelf();
					}
					else
					{
						xmlString += "0";
					}
					xmlString += "</Bruttorendite>";

					xmlString += "<Verwaltungskosten>";
					if(verwaltungskostenLV != null) 
					{
						xmlString += verwaltungskostenLV.Value;
						verwaltungskostenLV.DeleteSelf();
					}
					else
					{
						xmlString += "0";
					}
					xmlString += "</Verwaltungskosten>";

					xmlString += "<Abschlusskosten>";
					if(abschlusskostenLV != null) 
					{
						xmlString += abschlusskostenLV.Value;
						abschlusskostenLV.DeleteSelf();
					}
					else
					{
						xmlString += "0";
					}
					xmlString += "</Abschlusskosten>";

					xmlString += "<Verteilung>";
					if(verteilungLV != null) 
					{
						xmlString += verteilungLV.Value;
						verteilungLV.DeleteSelf();
					}
					else
					{
						xmlString += "5";
					}
					xmlString += "</Verteilung>";
					
					// The whole fragment of four sibling elements is appended in one call.
					xpnNewLVProducts.AppendChild(xmlString);
				}
			}
		}
		
		/// <summary>
		/// Builds one Investmentfonds container from the flat parameters of a single fund type.
		/// AKTIENFONDS reads the Aktienfonds nodes, RENTENFONDS the Rentenfonds nodes and
		/// IMMOBILIENFONDS the OffeneImmobilienfonds nodes. Any other Rententyp leaves all four
		/// sources null, so the container gets only the defaults 0, 0, 0 and 5.
		/// </summary>
		private void ConvertKapitalProProduktInvestmentfonds(string produkt, XmlDocument docKunde, string kundeKlassenName, Common_Base_Calc.Types.Enums.Rententyp rententyp)
		{
			XPathNavigator xpn = docKunde.CreateNavigator();
				
			// Convert KAPITAL_AKTIEN, KAPITAL_FONDS, KAPITAL_IMMOBILIEN -> Investmentfonds1, Investmentfonds2, Investmentfonds3
			XPathNavigator xpnKapitalprodukteParameter = xpn.SelectSingleNode(kundeKlassenName + "/Berechnungsparameter/KapitalprodukteParameter");
			// falls noch nicht convertiert
			if(xpnKapitalprodukteParameter.SelectSingleNode(produkt) == null)
			{
				xpnKapitalprodukteParameter.AppendChild("<" + produkt + "></" + produkt + ">");
				xpn = docKunde.CreateNavigator();
				XPathNavigator xpnNewInvestmentfonds = xpn.SelectSingleNode(kundeKlassenName + "/Berechnungsparameter/KapitalprodukteParameter/" + produkt);

				XPathNavigator bruttorenditeInvestmentfonds = null;
				XPathNavigator steuerpflichtigerAnteilInvestmentfonds = null;
				XPathNavigator ausgabeaufschlagInvestmentfonds = null;
				XPathNavigator thesaurierungInvestmentfonds = null;
				switch (rententyp) {
					case Common_Base_Calc.Types.Enums.Rententyp.AKTIENFONDS: 
						bruttorenditeInvestmentfonds = xpnKapitalprodukteParameter.SelectSingleNode("BruttorenditeAktienfonds");
						steuerpflichtigerAnteilInvestmentfonds = xpnKapitalprodukteParameter.SelectSingleNode("SteuerpflichtigAnteilAktienfonds");
						ausgabeaufschlagInvestmentfonds = xpnKapitalprodukteParameter.SelectSingleNode("AusgabeaufschlagAktienfonds");
						thesaurierungInvestmentfonds = xpnKapitalprodukteParameter.SelectSingleNode("AktienFondsThesErtrag");
						break;
					case Common_Base_Calc.Types.Enums.Rententyp.RENTENFONDS: 
						bruttorenditeInvestmentfonds = xpnKapitalprodukteParameter.SelectSingleNode("BruttorenditeRentenfonds");
						steuerpflichtigerAnteilInvestmentfonds = xpnKapitalprodukteParameter.SelectSingleNode("SteuerpflichtigAnteilRentenfonds");
						ausgabeaufschlagInvestmentfonds = xpnKapitalprodukteParameter.SelectSingleNode("AusgabeaufschlagRentenfonds");
						thesaurierungInvestmentfonds = xpnKapitalprodukteParameter.SelectSingleNode("RentenfondsThesErtrag");
						break;
					case Common_Base_Calc.Types.Enums.Rententyp.IMMOBILIENFONDS: 
						bruttorenditeInvestmentfonds = xpnKapitalprodukteParameter.SelectSingleNode("BruttorenditeOffeneImmobilienfonds");
						steuerpflichtigerAnteilInvestmentfonds = xpnKapitalprodukteParameter.SelectSingleNode("SteuerpflichtigAnteilOffeneImmobilienfonds");
						ausgabeaufschlagInvestmentfonds = xpnKapitalprodukteParameter.SelectSingleNode("AusgabeaufschlagOffeneImmobilienfonds");
						thesaurierungInvestmentfonds = xpnKapitalprodukteParameter.SelectSingleNode("ImmofondsThesErtrag");
						break;
				}

				// Example for AKTIENFONDS with BruttorenditeAktienfonds 6 and no other sources:
				// the container gets Bruttorendite 6, SteuerpflichtigAnteil 0, Ausgabeaufschlag 0
				// and ThesErtrag 5, and the BruttorenditeAktienfonds node is deleted.
				string xmlString = "<Bruttorendite>";
				if(bruttorenditeInvestmentfonds != null) 
				{
					xmlString += bruttorenditeInvestmentfonds.Value;
					bruttorenditeInvestmentfonds.DeleteSelf();
				}
				else
				{
					xmlString += "0";
				}
				xmlString += "</Bruttorendite>";

				xmlString += "<SteuerpflichtigAnteil>";
				if(steuerpflichtigerAnteilInvestmentfonds != null) 
				{
					xmlString += steuerpflichtigerAnteilInvestmentfonds.Value;
					steuerpflichtigerAnteilInvestmentfonds.DeleteSelf();
				}
				else
				{
					xmlString += "0";
				}
				xmlString += "</SteuerpflichtigAnteil>";

				xmlString += "<Ausgabeaufschlag>";
				if(ausgabeaufschlagInvestmentfonds != null) 
				{
					xmlString += ausgabeaufschlagInvestmentfonds.Value;
					ausgabeaufschlagInvestmentfonds.DeleteSelf();
				}
				else
				{
					xmlString += "0";
				}
				xmlString += "</Ausgabeaufschlag>";

				xmlString += "<ThesErtrag>";
				if(thesaurierungInvestmentfonds != null) 
				{
					xmlString += thesaurierungInvestmentfonds.Value;
					thesaurierungInvestmentfonds.DeleteSelf();
				}
				else
				{
					xmlString += "5";
				}
				xmlString += "</ThesErtrag>";
				
				xpnNewInvestmentfonds.AppendChild(xmlString);
			}
		}
		
		/// <summary>
		/// Builds the container named produkt under RentenprodukteParameter with five children,
		/// Variante1 to Variante5, each holding Bruttorendite, Verwaltungskosten, Abschlusskosten
		/// and Verteilung. The gross return node name combines the product with the label from
		/// GetRenditeBezeichnung; the cost and distribution node names combine the product with the
		/// variant number. For RIESTER and i = 2 it reads BruttorenditeRiesterFonds,
		/// VerwaltungskostenRiesterProduktvariante2, AbschlusskostenRiesterProduktvariante2 and
		/// VerteilungRiesterProduktvariante2 and writes them into Variante2.
		/// </summary>
		private void ConvertRenditeProProdukt(string produkt, XmlDocument docKunde, string kundeKlassenName, Common_Base_Calc.Types.Enums.Rententyp rententyp)
		{
			XPathNavigator xpn = docKunde.CreateNavigator();
			
			// Convert BRUTTORENDITE_BASISRENTE1/2/3 -> Basisrente1/2/3 ...
			XPathNavigator xpnRentenprodukteParameter = xpn.SelectSingleNode(kundeKlassenName + "/Berechnungsparameter/RentenprodukteParameter");
			// falls noch nicht convertiert
			if(xpnRentenprodukteParameter.SelectSingleNode(produkt) == null)
			{
				xpnRentenprodukteParameter.AppendChild("<" + produkt + "></" + produkt + ">");
				xpn = docKunde.CreateNavigator();
				
				XPathNavigator xpnNewBasisrentevarianten = xpn.SelectSingleNode(kundeKlassenName + "/Berechnungsparameter/RentenprodukteParameter/" + produkt);
				for(int i = 1; i <= 5; i++)
				{
					string rendite = GetRenditeBezeichnung(i);
					
					XPathNavigator xpnProdukt = null;
					XPathNavigator verwaltungskosten = null; 
					XPathNavigator abschlusskosten = null; 
					XPathNavigator verteilung = null; 
					// The container name comes only from produkt and the source node names only
					// from rententyp, so the caller must pass a matching pair. A Rententyp without
					// a case leaves all sources null and yields only defaults.
					switch (rententyp) {
						case Common_Base_Calc.Types.Enums.Rententyp.BASISRENTE: 
							xpnProdukt = xpnRentenprodukteParameter.SelectSingleNode("BruttorenditeBasisrente" + rendite);
							verwaltungskosten = xpnRentenprodukteParameter.SelectSingleNode("VerwaltungskostenBasisrenteProduktvariante" + i);
							abschlusskosten = xpnRentenprodukteParameter.SelectSingleNode("AbschlusskostenBasisrenteProduktvariante" + i);
							verteilung = xpnRentenprodukteParameter.SelectSingleNode("VerteilungBasisrenteProduktvariante" + i);
							break;
						case Common_Base_Calc.Types.Enums.Rententyp.RIESTER: 
							xpnProdukt = xpnRentenprodukteParameter.SelectSingleNode("BruttorenditeRiester" + rendite);
							verwaltungskosten = xpnRentenprodukteParameter.SelectSingleNode("VerwaltungskostenRiesterProduktvariante" + i);
							abschlusskosten = xpnRentenprodukteParameter.SelectSingleNode("AbschlusskostenRiesterProduktvariante" + i);
							verteilung = xpnRentenprodukteParameter.SelectSingleNode("VerteilungRiesterProduktvariante" + i);
							break;
						case Common_Base_Calc.Types.Enums.Rententyp.PRIVATERENTE: 
							xpnProdukt = xpnRentenprodukteParameter.SelectSingleNode("BruttorenditePrivateRentenversicherung" + rendite);
							verwaltungskosten = xpnRentenprodukteParameter.SelectSingleNode("VerwaltungskostenPrivateRenteProduktvariante" + i);
							abschlusskosten = xpnRentenprodukteParameter.SelectSingleNode("AbschlusskostenPrivateRenteProduktvariante" + i);
							verteilung = xpnRentenprodukteParameter.SelectSingleNode("VerteilungPrivateRenteProduktvariante" + i);
							break;
						case Common_Base_Calc.Types.Enums.Rententyp.BAV_DV: 
							xpnProdukt = xpnRentenprodukteParameter.SelectSingleNode("BruttorenditebAV" + rendite);
							verwaltungskosten = xpnRentenprodukteParameter.SelectSingleNode("VerwaltungskostenbAVProduktvariante" + i);
							abschlusskosten = xpnRentenprodukteParameter.SelectSingleNode("AbschlusskostenbAVProduktvariante" + i);
							verteilung = xpnRentenprodukteParameter.SelectSingleNode("VerteilungbAVProduktvariante" + i);
							break;
						case Common_Base_Calc.Types.Enums.Rententyp.BAV_PK: 
							xpnProdukt = xpnRentenprodukteParameter.SelectSingleNode("BruttorenditebAVPensionsKasse" + rendite);
							verwaltungskosten = xpnRentenprodukteParameter.SelectSingleNode("VerwaltungskostenbAVPensionsKasseProduktvariante" + i);
							abschlusskosten = xpnRentenprodukteParameter.SelectSingleNode("AbschlusskostenbAVPensionsKasseProduktvariante" + i);
							verteilung = xpnRentenprodukteParameter.SelectSingleNode("VerteilungbAVPensionsKasseProduktvariante" + i);
							break;
						case Common_Base_Calc.Types.Enums.Rententyp.BAV_PF: 
							xpnProdukt = xpnRentenprodukteParameter.SelectSingleNode("BruttorenditebAVPensionsFonds" + rendite);
							verwaltungskosten = xpnRentenprodukteParameter.SelectSingleNode("VerwaltungskostenbAVPensionsFondsProduktvariante" + i);
							abschlusskosten = xpnRentenprodukteParameter.SelectSingleNode("AbschlusskostenbAVPensionsFondsProduktvariante" + i);
							verteilung = xpnRentenprodukteParameter.SelectSingleNode("VerteilungbAVPensionsFondsProduktvariante" + i);
							break;
						case Common_Base_Calc.Types.Enums.Rententyp.BAV_UK: 
							xpnProdukt = xpnRentenprodukteParameter.SelectSingleNode("BruttorenditebAVUnterstuetzungskasse" + rendite);
							verwaltungskosten = xpnRentenprodukteParameter.SelectSingleNode("VerwaltungskostenbAVUnterstuetzungskasseProduktvariante" + i);
							abschlusskosten = xpnRentenprodukteParameter.SelectSingleNode("AbschlusskostenbAVUnterstuetzungskasseProduktvariante" + i);
							verteilung = xpnRentenprodukteParameter.SelectSingleNode("VerteilungbAVUnterstuetzungskasseProduktvariante" + i);
							break;
						case Common_Base_Calc.Types.Enums.Rententyp.BAV_DZ: 
							xpnProdukt = xpnRentenprodukteParameter.SelectSingleNode("BruttorenditebAVDirektzusage" + rendite);
							verwaltungskosten = xpnRentenprodukteParameter.SelectSingleNode("VerwaltungskostenbAVDirektzusageProduktvariante" + i);
							abschlusskosten = xpnRentenprodukteParameter.SelectSingleNode("AbschlusskostenbAVDirektzusageProduktvariante" + i);
							verteilung = xpnRentenprodukteParameter.SelectSingleNode("VerteilungbAVDirektzusageProduktvariante" + i);
							break;
					}
					
					// Each variant gets its own wrapper element, unlike the LV and fund
					// containers, which hold their values directly.
					string variante = "Variante" + i;
					string xmlString = "<" + variante + ">";

					xmlString += "<Bruttorendite>";
					if(xpnProdukt != null) 
					{
						xmlString += xpnProdukt.Value;
						xpnProdukt.DeleteSelf();
					}
					else
					{
						xmlString += "0";
					}
					xmlString += "</Bruttorendite>";

					xmlString += "<Verwaltungskosten>";
					if(verwaltungskosten != null) 
					{
						xmlString += verwaltungskosten.Value;
						verwaltungskosten.DeleteSelf();
					}
					else
					{
						xmlString += "0";
					}
					xmlString += "</Verwaltungskosten>";

					xmlString += "<Abschlusskosten>";
					if(abschlusskosten != null) 
					{
						xmlString += abschlusskosten.Value;
						abschlusskosten.DeleteSelf();
					}
					else
					{
						xmlString += "0";
					}
					xmlString += "</Abschlusskosten>";

					xmlString += "<Verteilung>";
					if(verteilung != null) 
					{
						xmlString += verteilung.Value;
						verteilung.DeleteSelf();
					}
					else
					{
						xmlString += "5";
					}
					xmlString += "</Verteilung>";

					xmlString += "</" + variante + ">";
					
					// Variants are appended in loop order, so Variante1 comes first.
					xpnNewBasisrentevarianten.AppendChild(xmlString);
				}
			}
		}
		
		/// <summary>
		/// Maps variant numbers 1 to 5 to the label used in the old gross return node names. Any
		/// other number yields an empty string; the only caller loops from 1 to 5.
		/// </summary>
		private string GetRenditeBezeichnung(int produkt)
		{
			string rendite = string.Empty;
			switch (produkt)
			{
				case 1: rendite = "Klassisch"; break;
				case 2: rendite = "Fonds"; break;
				case 3: rendite = "Renditeorientiert"; break;
				case 4: rendite = "Variante4"; break;
				case 5: rendite = "Variante5"; break;
			}
			return rendite;
		}
		
		/// <summary>
		/// Groups the old flat income nodes of the customer and of the spouse into one container
		/// per kind of income. It runs before ConvertKundenStruktur, which later moves the whole
		/// content of EinkuenfteInteressent and EinkuenfteEhepartner, including these new
		/// containers, under Interessent/Einnahmen and Ehegatte/Einnahmen.
		/// </summary>
		private void ConvertEinnahmen(string kundeKlassenName, string strKundenGuid)
		{
			XPathDocument xpd1 = new XPathDocument(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + "KundenInfo.xml");

			XPathNavigator xpn1 = xpd1.CreateNavigator();

			XPathNodeIterator xpi = xpn1.Select("Kunden/KundenInfo/KundenInformationen");
			while (xpi.MoveNext())
			{
				string strKundenGuidNode = xpi.Current.SelectSingleNode("KundenGuid").Value;

				if (strKundenGuidNode.Equals(strKundenGuid))
				{
					XmlDocument docKunde = new XmlDocument();
					docKunde.XmlResolver = null;
					docKunde.Load(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + strKundenGuid + FileUtilJN.SEPARATOR + strKundenGuid + ".xml");

					ConvertEinnahmeVIPA(docKunde, kundeKlassenName, "EinkuenfteInteressent");
					ConvertEinnahmeVIPA(docKunde, kundeKlassenName, "EinkuenfteEhepartner");
					
					docKunde.Save(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + strKundenGuid + FileUtilJN.SEPARATOR + strKundenGuid + ".xml");
				}
			}
		}
		
		/// <summary>
		/// For the income node knoten, creates each of the six containers Bruttogehalt,
		/// EinnahmenSelbstaendigeTaetigkeit, MiniJobGehalt, Zinseinnahmen, WeitereEinnahmen and
		/// HeutigeMieteinnahmen that is missing, and fills it through GetStringEinnahme from the
		/// matching old nodes. A missing income node, for example when there is no spouse data,
		/// leaves the document unchanged. An existing container is left as it is, so a second run
		/// adds nothing.
		/// </summary>
		private void ConvertEinnahmeVIPA(XmlDocument docKunde, string kundeKlassenName, string knoten)
		{
			XPathNavigator xpn = docKunde.CreateNavigator();

			XPathNavigator einkuenfte = xpn.SelectSingleNode(kundeKlassenName + "/" + knoten);
			if(einkuenfte != null)
			{
				if(einkuenfte.SelectSingleNode("Bruttogehalt") == null)
				{
					einkuenfte.AppendChild("<Bruttogehalt></Bruttogehalt>");
					xpn = docKunde.CreateNavigator();
					
					// The new container is found again by path because AppendChild(string) returns
					// no navigator. The old values are still read through einkuenfte, which stays
					// on the income node.
					XPathNavigator xpnBruttogehalt = xpn.SelectSingleNode(kundeKlassenName + "/" + knoten + "/Bruttogehalt");
					
					XPathNavigator bruttogehalt = einkuenfte.SelectSingleNode("BruttogehaltAktuellesJahr");
					XPathNavigator gehaltsteigerung = einkuenfte.SelectSingleNode("Gehaltssteigerung");
					XPathNavigator werbungskosten = einkuenfte.SelectSingleNode("BeruflicheWerbungskosten");
					XPathNavigator monatsGehaelter = einkuenfte.SelectSingleNode("AnzahlMonatsGehaelter");
					
					// Salary uses four sources; the taxable share has no old salary node and falls
					// back to 0.
					string xmlString = GetStringEinnahme(bruttogehalt, gehaltsteigerung, werbungskosten, monatsGehaelter, null);
					
					xpnBruttogehalt.AppendChild(xmlString);
				}

				if(einkuenfte.SelectSingleNode("EinnahmenSelbstaendigeTaetigkeit") == null)
				{
					einkuenfte.AppendChild("<EinnahmenSelbstaendigeTaetigkeit></EinnahmenSelbstaendigeTaetigkeit>");
					xpn = docKunde.CreateNavigator();
					
					XPathNavigator xpnEinkuenfte = xpn.SelectSingleNode(kundeKlassenName + "/" + knoten + "/EinnahmenSelbstaendigeTaetigkeit");
					
					XPathNavigator einkommen = einkuenfte.SelectSingleNode("EinkuenfteSelbstaendigeTaetigkeitAktuellesJahr");
					
					// Self-employed income has only an amount. Growth, costs and taxable share
					// default to 0 and the month count to 12.
					string xmlString = GetStringEinnahme(einkommen, null, null, null, null);
					
					xpnEinkuenfte.AppendChild(xmlString);
				}
				
				if(einkuenfte.SelectSingleNode("MiniJobGehalt") == null)
				{
					einkuenfte.AppendChild("<MiniJobGehalt></MiniJobGehalt>");
					xpn = docKunde.CreateNavigator();
					
					XPathNavigator xpnMonatsGehaelter = xpn.SelectSingleNode(kundeKlassenName + "/" + knoten + "/MiniJobGehalt");
					
					XPathNavigator minijobGehalt = einkuenfte.SelectSingleNode("MiniJobGehaltAktuellesJahr");
					XPathNavigator minijobMonate = einkuenfte.SelectSingleNode("MiniJobAnzahlMonatsGehaelter");

					// The mini job keeps its own month count if present, otherwise 12.
					string xmlString = GetStringEinnahme(minijobGehalt, null, null, minijobMonate, null);
					
					xpnMonatsGehaelter.AppendChild(xmlString);
				}
				
				if(einkuenfte.SelectSingleNode("Zinseinnahmen") == null)
				{
					einkuenfte.AppendChild("<Zinseinnahmen></Zinseinnahmen>");
					xpn = docKunde.CreateNavigator();
					
					XPathNavigator xpnZinseinnahmen = xpn.SelectSingleNode(kundeKlassenName + "/" + knoten + "/Zinseinnahmen");
					
					XPathNavigator zinsen = einkuenfte.SelectSingleNode("ZinseinnahmenAktuellesJahr");
					
					string xmlString = GetStringEinnahme(zinsen, null, null, null, null);
					
					xpnZinseinnahmen.AppendChild(xmlString);
				}

				if(einkuenfte.SelectSingleNode("WeitereEinnahmen") == null)
				{
					einkuenfte.AppendChild("<WeitereEinnahmen></WeitereEinnahmen>");
					xpn = docKunde.CreateNavigator();
					
					XPathNavigator xpnWeitereEinnahmen = xpn.SelectSingleNode(kundeKlassenName + "/" + knoten + "/WeitereEinnahmen");
					
					XPathNavigator weitereEinkuenfte = einkuenfte.SelectSingleNode("WeitereEinkuenfteAktuellesJahr");
					XPathNavigator monate = einkuenfte.SelectSingleNode("WeitereEinkuenfteAnzahlMonatsGehaelter");
					XPathNavigator praemienbeitragszuschuss = einkuenfte.SelectSingleNode("SteuerpflichtigerAnteilWeitereHeutigeEinnahme");
					
					// WeitereEinnahmen is the only container that receives a taxable share, taken
					// from SteuerpflichtigerAnteilWeitereHeutigeEinnahme.
					string xmlString = GetStringEinnahme(weitereEinkuenfte, null, null, monate, praemienbeitragszuschuss);
					
					xpnWeitereEinnahmen.AppendChild(xmlString);
				}

				if(einkuenfte.SelectSingleNode("HeutigeMieteinnahmen") == null)
				{
					einkuenfte.AppendChild("<HeutigeMieteinnahmen></HeutigeMieteinnahmen>");
					xpn = docKunde.CreateNavigator();
					
					XPathNavigator xpnMieteinnahmen = xpn.SelectSingleNode(kundeKlassenName + "/" + knoten + "/HeutigeMieteinnahmen");
					
					// Rental income has no old source, so its container gets only defaults: amount
					// 0 and 12 months.
					string xmlString = GetStringEinnahme(null, null, null, null, null);
					
					xpnMieteinnahmen.AppendChild(xmlString);
				}
			}
		}
		
		/// <summary>
		/// Returns five sibling elements, Betragswert, Gehaltssteigerung, SteuerpflichtigerAnteil,
		/// Werbungskosten and AnzahlMonatsGehaelter. It copies the text of each given node and
		/// deletes that node from the document, so the call also removes the old flat values. A
		/// null argument gives 0, except for the month count, which gives 12. Example:
		/// MiniJobGehaltAktuellesJahr 450 and no month node give 450, 0, 0, 0 and 12. The taxable
		/// share is the last parameter but the third element.
		/// </summary>
		private string GetStringEinnahme(XPathNavigator bruttogehalt, XPathNavigator gehaltssteigerung, XPathNavigator werbungskosten, XPathNavigator anzahlMonatsGehaelter, XPathNavigator steuerpflichtigerAnteil)
		{
			string xmlString = "<Betragswert>";
			if(bruttogehalt != null) 
			{
				xmlString += bruttogehalt.Value;
				bruttogehalt.DeleteSelf();
			}
			else
			{
				xmlString += "0";
			}
			xmlString += "</Betragswert>";
			
			xmlString += "<Gehaltssteigerung>";
			if(gehaltssteigerung != null) 
			{
				xmlString += gehaltssteigerung.Value;
				gehaltssteigerung.DeleteSelf();
			}
			else
			{
				xmlString += "0";
			}
			xmlString += "</Gehaltssteigerung>";
			
			xmlString += "<SteuerpflichtigerAnteil>";
			if(steuerpflichtigerAnteil != null) 
			{
				xmlString += steuerpflichtigerAnteil.Value;
				steuerpflichtigerAnteil.DeleteSelf();
			}
			else
			{
				xmlString += "0";
			}
			xmlString += "</SteuerpflichtigerAnteil>";
			
			xmlString += "<Werbungskosten>";
			if(werbungskosten != null) 
			{
				xmlString += werbungskosten.Value;
				werbungskosten.DeleteSelf();
			}
			else
			{
				xmlString += "0";
			}
			xmlString += "</Werbungskosten>";
			
			xmlString += "<AnzahlMonatsGehaelter>";
			if(anzahlMonatsGehaelter != null) 
			{
				xmlString += anzahlMonatsGehaelter.Value;
				anzahlMonatsGehaelter.DeleteSelf();
			}
			else
			{
				xmlString += "12";
			}
			xmlString += "</AnzahlMonatsGehaelter>";
			
			return xmlString;
		}
		
		/// <summary>
		/// Restructures person data. The first run creates an Interessent section with five empty
		/// subsections, plus SteuerdatenAllgemein, and fills them from the old flat nodes. A
		/// married customer whose Ehegatte has no Grunddaten gets the same five subsections under
		/// Ehegatte, filled from the same old nodes with the PA suffix. The old shared
		/// SozialversicherungsDaten and Steuerdaten are deleted only at the end, because CopyDaten
		/// reads without deleting and both branches copy from them.
		/// </summary>
		private void ConvertKundenStruktur(string kundeKlassenName, string strKundenGuid)
		{
			XPathDocument xpd1 = new XPathDocument(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + "KundenInfo.xml");

			XPathNavigator xpn1 = xpd1.CreateNavigator();

			XPathNodeIterator xpi = xpn1.Select("Kunden/KundenInfo/KundenInformationen");
			while (xpi.MoveNext())
			{
				string strKundenGuidNode = xpi.Current.SelectSingleNode("KundenGuid").Value;
				
				if (strKundenGuidNode.Equals(strKundenGuid))
				{
					XmlDocument docKunde = new XmlDocument();
					docKunde.XmlResolver = null;
					docKunde.Load(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + strKundenGuid + FileUtilJN.SEPARATOR + strKundenGuid + ".xml");

					XPathNavigator xPathNavigator = docKunde.CreateNavigator();
					// The presence of Interessent marks the customer part as already converted.
					if(xPathNavigator.SelectSingleNode(kundeKlassenName + "/Interessent") == null)
					{
						xPathNavigator.SelectSingleNode(kundeKlassenName).AppendChild("<Interessent><Grunddaten></Grunddaten><Einnahmen></Einnahmen><Sozialversicherungsdaten></Sozialversicherungsdaten><Steuerdaten></Steuerdaten><Biometriedaten></Biometriedaten></Interessent>");
						xPathNavigator.SelectSingleNode(kundeKlassenName).AppendChild("<SteuerdatenAllgemein></SteuerdatenAllgemein>");
						
						// SteuerdatenAllgemein and the Interessent subsections must exist before
						// these calls, because the calls append into them.
						ConvertSteuerdatenAllgemein(docKunde, kundeKlassenName);
						// Moves the loose personal fields from the root into Interessent. These
						// include Lohnsteuerfreibetrag and Lohnsteuerhinzurechnungsbetrag, which
						// ConvertLohnsteuer later finds there.
						CopyPersonenDaten(docKunde, kundeKlassenName);

						ConvertSozialversicherung(docKunde, kundeKlassenName, "VI", "/Interessent/Sozialversicherungsdaten");
						ConvertSteuerdaten(docKunde, kundeKlassenName, "VI", "/Interessent/Steuerdaten");
						
						// MoveKnoten copies every element child of the old node into the new
						// subsection and then deletes the old node, which also carries over the
						// income containers built earlier by ConvertEinnahmen.
						MoveKnoten(docKunde, kundeKlassenName, "/GrunddatenInteressent", "/Interessent/Grunddaten");
						MoveKnoten(docKunde, kundeKlassenName, "/EinkuenfteInteressent", "/Interessent/Einnahmen");
					}
					// Verheiratet must exist; a missing node gives null and the ValueAsBoolean
					// access throws. When the customer is married, Ehegatte must exist too, or the
					// AppendChild below throws.
					if(xPathNavigator.SelectSingleNode(kundeKlassenName + "/Verheiratet").ValueAsBoolean
					   && xPathNavigator.SelectSingleNode(kundeKlassenName + "/Ehegatte/Grunddaten") == null)
					{
						xPathNavigator.SelectSingleNode(kundeKlassenName + "/Ehegatte").AppendChild("<Grunddaten></Grunddaten><Einnahmen></Einnahmen><Sozialversicherungsdaten></Sozialversicherungsdaten><Steuerdaten></Steuerdaten><Biometriedaten></Biometriedaten>");

						// Spouse values are read from the same old nodes as the customer's values,
						// using the PA suffix instead of VI.
						ConvertSozialversicherung(docKunde, kundeKlassenName, "PA", "/Ehegatte/Sozialversicherungsdaten");
						ConvertSteuerdaten(docKunde, kundeKlassenName, "PA", "/Ehegatte/Steuerdaten");
						
						MoveKnoten(docKunde, kundeKlassenName, "/GrunddatenEhepartner", "/Ehegatte/Grunddaten");
						MoveKnoten(docKunde, kundeKlassenName, "/EinkuenfteEhepartner", "/Ehegatte/Einnahmen");
					}

					// Deleting only here, after both branches, keeps the spouse branch able to
					// read the shared old nodes. When the customer is not married, the PA values
					// held in these nodes are removed along with them.
					if(xPathNavigator.SelectSingleNode(kundeKlassenName + "/SozialversicherungsDaten") != null)
					{
						xPathNavigator.SelectSingleNode(kundeKlassenName + "/SozialversicherungsDaten").DeleteSelf();
					}
					
					if(xPathNavigator.SelectSingleNode(kundeKlassenName + "/Steuerdaten") != null)
					{
						xPathNavigator.SelectSingleNode(kundeKlassenName + "/Steuerdaten").DeleteSelf();
					}

					docKunde.Save(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + strKundenGuid + FileUtilJN.SEPARATOR + strKundenGuid + ".xml");
				}
			}
		}
		
		/// <summary>
		/// Copies eight general tax fields from the old Steuerdaten into SteuerdatenAllgemein under
		/// the same names, without a suffix and without deleting the sources. With no old
		/// Steuerdaten, the container stays empty.
		/// </summary>
		private void ConvertSteuerdatenAllgemein(XmlDocument docKunde, string kundeKlassenName)
		{
			XPathNavigator xpn = docKunde.CreateNavigator();

			XPathNavigator steuerallgemein = xpn.SelectSingleNode(kundeKlassenName + "/SteuerdatenAllgemein");
			XPathNavigator steuer = xpn.SelectSingleNode(kundeKlassenName + "/Steuerdaten"); 
			if(steuer != null)
			{
				CopyDaten(steuerallgemein, steuer, "IstGrenzsteuersatzGesamtHeuteEingegeben", "IstGrenzsteuersatzGesamtHeuteEingegeben");
				CopyDaten(steuerallgemein, steuer, "GrenzsteuersatzGesamtHeute", "GrenzsteuersatzGesamtHeute");
					
				CopyDaten(steuerallgemein, steuer, "IstGrenzsteuersatzKapitalauszahlungEingegeben", "IstGrenzsteuersatzKapitalauszahlungEingegeben");
				CopyDaten(steuerallgemein, steuer, "GrenzsteuersatzKapitalauszahlung", "GrenzsteuersatzKapitalauszahlung");
					
				CopyDaten(steuerallgemein, steuer, "IstGrenzsteuersatzGesamtImAlterEingegeben", "IstGrenzsteuersatzGesamtImAlterEingegeben");
				CopyDaten(steuerallgemein, steuer, "GrenzsteuersatzGesamtImAlterEingegeben", "GrenzsteuersatzGesamtImAlterEingegeben");
				
				CopyDaten(steuerallgemein, steuer, "IstZuVersteuerndesEinkommenBekannt", "IstZuVersteuerndesEinkommenBekannt");
				CopyDaten(steuerallgemein, steuer, "ZuVersteuerndesEinkommenBekannteHoehe", "ZuVersteuerndesEinkommenBekannteHoehe");
			}
			
		}

		/// <summary>
		/// Copies three person-specific tax fields from the old shared Steuerdaten into the
		/// subsection knotenNeu, dropping the person suffix vipa from the source name; with vipa
		/// PA, BeitragBasisRentePA becomes BeitragBasisrente.
		/// </summary>
		private void ConvertSteuerdaten(XmlDocument docKunde, string kundeKlassenName, string vipa, string knotenNeu)
		{
			XPathNavigator xpn = docKunde.CreateNavigator();

			XPathNavigator steuernew = xpn.SelectSingleNode(kundeKlassenName + knotenNeu);
			XPathNavigator steuer = xpn.SelectSingleNode(kundeKlassenName + "/Steuerdaten"); 
			if(steuer != null)
			{
				CopyDaten(steuernew, steuer, "KuerzungVorwegabzugGGF", "KuerzungVorwegabzugGGF" + vipa);
				CopyDaten(steuernew, steuer, "BeitragBasisrente", "BeitragBasisRente" + vipa);
				CopyDaten(steuernew, steuer, "SparleistungBasisrente", "SparleistungBasisrente" + vipa);
			}
		}
		
		/// <summary>
		/// Moves twelve personal fields from the root into Interessent, which the caller has
		/// already created. AppendChild with a navigator inserts a copy of the node and its
		/// subtree, so the DeleteSelf that follows turns the copy into a move. Absent fields are
		/// skipped.
		/// </summary>
		private void CopyPersonenDaten(XmlDocument docKunde, string kundeKlassenName)
		{
			XPathNavigator xpn = docKunde.CreateNavigator();

			XPathNavigator interessent = xpn.SelectSingleNode(kundeKlassenName + "/Interessent");

			XPathNavigator xpath = xpn.SelectSingleNode(kundeKlassenName + "/Name");
			if(xpath != null)
			{
				interessent.AppendChild(xpath);
				xpath.DeleteSelf();
			}

			xpath = xpn.SelectSingleNode(kundeKlassenName + "/Vorname");
			if(xpath != null)
			{
				interessent.AppendChild(xpath);
				xpath.DeleteSelf();
			}

			xpath = xpn.SelectSingleNode(kundeKlassenName + "/Anrede");
			if(xpath != null)
			{
				interessent.AppendChild(xpath);
				xpath.DeleteSelf();
			}

			xpath = xpn.SelectSingleNode(kundeKlassenName + "/Geschlecht");
			if(xpath != null)
			{
				interessent.AppendChild(xpath);
				xpath.DeleteSelf();
			}

			xpath = xpn.SelectSingleNode(kundeKlassenName + "/Geburtsdatum");
			if(xpath != null)
			{
				interessent.AppendChild(xpath);
				xpath.DeleteSelf();
			}

			xpath = xpn.SelectSingleNode(kundeKlassenName + "/Berufsgruppe");
			if(xpath != null)
			{
				interessent.AppendChild(xpath);
				xpath.DeleteSelf();
			}

			xpath = xpn.SelectSingleNode(kundeKlassenName + "/Kirchensteuerpflichtig");
			if(xpath != null)
			{
				interessent.AppendChild(xpath);
				xpath.DeleteSelf();
			}

			xpath = xpn.SelectSingleNode(kundeKlassenName + "/Pflichtversorgung");
			if(xpath != null)
			{
				interessent.AppendChild(xpath);
				xpath.DeleteSelf();
			}

			xpath = xpn.SelectSingleNode(kundeKlassenName + "/LohnSteuerklasse");
			if(xpath != null)
			{
				// LohnSteuerklasse is the only field that is renamed, to Lohnsteuerklasse, and
				// only its Value child is carried over. A LohnSteuerklasse without Value makes
				// SelectSingleNode return null, and the access throws.
				interessent.AppendChild("<Lohnsteuerklasse><Value>" + xpath.SelectSingleNode("Value").Value + "</Value></Lohnsteuerklasse>");
				xpath.DeleteSelf();
			}

			xpath = xpn.SelectSingleNode(kundeKlassenName + "/Lohnsteuerfreibetrag");
			if(xpath != null)
			{
				interessent.AppendChild(xpath);
				xpath.DeleteSelf();
			}

			xpath = xpn.SelectSingleNode(kundeKlassenName + "/Lohnsteuerhinzurechnungsbetrag");
			if(xpath != null)
			{
				interessent.AppendChild(xpath);
				xpath.DeleteSelf();
			}

			xpath = xpn.SelectSingleNode(kundeKlassenName + "/Raucher");
			if(xpath != null)
			{
				interessent.AppendChild(xpath);
				xpath.DeleteSelf();
			}
		}

		/// <summary>
		/// Fills the social insurance subsection knotenNeu from the old shared
		/// SozialversicherungsDaten. It adds a VIPA marker, INTERESSENT for vipa VI and PARTNER for
		/// any other value, and copies twenty fields whose old names carry the vipa suffix. Some
		/// names also lose AktuellesJahr, so BeitragVersorgungswerkAktuellesJahrPA becomes
		/// BeitragVersorgungswerk. Nothing is written when the old node is absent, not even the
		/// marker.
		/// </summary>
		private void ConvertSozialversicherung(XmlDocument docKunde, string kundeKlassenName, string vipa, string knotenNeu)
		{
			XPathNavigator xpn = docKunde.CreateNavigator();

			XPathNavigator sozialnew = xpn.SelectSingleNode(kundeKlassenName + knotenNeu);
			XPathNavigator sozialvers = xpn.SelectSingleNode(kundeKlassenName + "/SozialversicherungsDaten"); 
			if(sozialvers != null)
			{
				XPathNavigator xpath = sozialvers.SelectSingleNode("DetaillierteErfassungKVPVBeitraege");
				// These two nodes serve both persons, so they are copied once to the root; the
				// existence check stops the spouse call from adding a second copy. The originals
				// disappear with their parent at the end of ConvertKundenStruktur.
				if(xpath != null && xpn.SelectSingleNode(kundeKlassenName + "/DetaillierteErfassungKVPVBeitraege") == null)
				{
					xpn.SelectSingleNode(kundeKlassenName).AppendChild(xpath);
				}
				
				xpath = sozialvers.SelectSingleNode("SozialversicherungsdatenKinder");
				if(xpath != null && xpn.SelectSingleNode(kundeKlassenName + "/SozialversicherungsdatenKinder") == null)
				{
					xpn.SelectSingleNode(kundeKlassenName).AppendChild(xpath);
				}
				
				if(vipa == "VI")
				{
					sozialnew.AppendChild("<VIPA><Value>INTERESSENT</Value></VIPA>");
				}
				else
				{
					sozialnew.AppendChild("<VIPA><Value>PARTNER</Value></VIPA>");
				}
				
				CopyDaten(sozialnew, sozialvers, "AnpruchKrankentagegeld", "AnpruchKrankentagegeld" + vipa);
				CopyDaten(sozialnew, sozialvers, "AnspruecheGesetzlicheRentenversicherungVorhanden", "AnspruecheGesetzlicheRentenversicherungVorhanden" + vipa);
				CopyDaten(sozialnew, sozialvers, "BeitragPrivateKrankenPflegeVersicherungAbsetzbar", "BeitragPrivateKrankenPflegeVersicherungAbsetzbar" + vipa);
				CopyDaten(sozialnew, sozialvers, "BeitragSonstigeVorsorgeaufwendungenManuell", "BeitragSonstigeVorsorgeaufwendungenManuell" + vipa);
				CopyDaten(sozialnew, sozialvers, "BeitragSonstigeVorsorgeaufwendungen", "BeitragSonstigeVorsorgeaufwendungen" + vipa);
				CopyDaten(sozialnew, sozialvers, "BeruecksichtigungSteigerungPrivateKrankenPflegeVersicherungImAlter", "BeruecksichtigungSteigerungPrivateKrankenPflegeVersicherungImAlter" + vipa);
				CopyDaten(sozialnew, sozialvers, "KuerzungHoechstbetragBasisrenteGGF", "KuerzungHoechstbetragBasisrenteGGF" + vipa);
				CopyDaten(sozialnew, sozialvers, "SatzAbsetzbarerKVPVBeitrag", "SatzAbsetzbarerKVPVBeitrag" + vipa);
				CopyDaten(sozialnew, sozialvers, "StatusKrankenversicherung", "StatusKrankenversicherung" + vipa);
				CopyDaten(sozialnew, sozialvers, "SteigerungGesetzlicheRente", "SteigerungGesetzlicheRente" + vipa);
				CopyDaten(sozialnew, sozialvers, "SteigerungPrivateKrankenPflegeVersicherung", "SteigerungPrivateKrankenPflegeVersicherung" + vipa);
				CopyDaten(sozialnew, sozialvers, "VorgabeKomfortleistung", "VorgabeKomfortleistung" + vipa);
				CopyDaten(sozialnew, sozialvers, "ZuordnungKinderpraemie", "ZuordnungKinderpraemie" + vipa);
				CopyDaten(sozialnew, sozialvers, "BeitragKPVGesetzlichEingegeben", "BeitragKPVGesetzlichEingegebenAktuellesJahr" + vipa);
				CopyDaten(sozialnew, sozialvers, "BeitragKPVPrivatEingegeben", "BeitragKPVPrivatEingegebenAktuellesJahr" + vipa);
				CopyDaten(sozialnew, sozialvers, "BeitragPrivateKrankenPflegeVersicherungKinderPraemie", "BeitragPrivateKrankenPflegeVersicherungKinderPraemieAktuellesJahr" + vipa);
				CopyDaten(sozialnew, sozialvers, "BeitragPrivateKrankenPflegeVersicherungKrankentagegeld", "BeitragPrivateKrankenPflegeVersicherungKrankentagegeldAktuellesJahr" + vipa);
				CopyDaten(sozialnew, sozialvers, "BeitragPrivateKrankenVersicherung", "BeitragPrivateKrankenVersicherungAktuellesJahr" + vipa);
				CopyDaten(sozialnew, sozialvers, "BeitragPrivatePflegeVersicherung", "BeitragPrivatePflegeVersicherungAktuellesJahr" + vipa);
				CopyDaten(sozialnew, sozialvers, "BeitragVersorgungswerk", "BeitragVersorgungswerkAktuellesJahr" + vipa);
			}
		}
		
		/// <summary>
		/// Copies the child nodeAlt of datenAlt into a new element nodeNeu appended to datenNeu,
		/// leaving the source in place. As in MoveDaten, a node with element children is rebuilt as
		/// nodeNeu/Value holding the first child's text. For example, AnpruchKrankentagegeldVI with
		/// Value true becomes AnpruchKrankentagegeld with Value true. A leaf keeps its text
		/// directly, and a missing source writes nothing.
		/// </summary>
		private void CopyDaten(XPathNavigator datenNeu, XPathNavigator datenAlt, string nodeNeu, string nodeAlt)
		{
			XPathNavigator xpath = datenAlt.SelectSingleNode(nodeAlt);
			
			if(xpath != null)
			{
				if(xpath.SelectChildren(XPathNodeType.Element).Count > 0)
				{
					// xpath is a separate navigator returned by SelectSingleNode, so moving it to
					// the child does not move datenAlt.
					if(xpath.MoveToFirstChild())
					{
						datenNeu.AppendChild("<" + nodeNeu + "><Value>" + xpath.Value + "</Value></" + nodeNeu +">");
					}
				}
				else
				{
					datenNeu.AppendChild("<" + nodeNeu + ">" + xpath.Value + "</" + nodeNeu +">");
				}
			}
		}
		
		/// <summary>
		/// Moves the element children of knotenAlt into the existing node knotenNeu, after any
		/// children already there, and then deletes knotenAlt; text and attributes on knotenAlt
		/// itself are not carried over. If knotenAlt is missing, the target stays as created and
		/// only a debug line is logged.
		/// </summary>
		private void MoveKnoten(XmlDocument docKunde, string kundeKlassenName, string knotenAlt, string knotenNeu)
		{
			XPathNavigator xpn = docKunde.CreateNavigator();

			// The target is resolved before the check. If the target is missing while the source
			// exists, the AppendChild below throws.
			XPathNavigator xpnNeu = xpn.SelectSingleNode(kundeKlassenName + knotenNeu);
			
			if(xpn.SelectSingleNode(kundeKlassenName + knotenAlt) == null)
			{
				AppContextProvider.getApplicationContext().getLogger().debug("Fehler bei Datenkonvertierung -> Knoten fehlt: " + knotenAlt);
				return;
			}
			
			XPathNodeIterator allNodes = xpn.SelectSingleNode(kundeKlassenName + knotenAlt).SelectChildren(XPathNodeType.Element);
			while (allNodes.MoveNext())
			{
				// Appending a navigator copies the child's subtree; the originals disappear
				// together with their parent below.
				xpnNeu.AppendChild(allNodes.Current);
			}
			
			xpn.SelectSingleNode(kundeKlassenName + knotenAlt).DeleteSelf();
		}
		
		/// <summary>
		/// Marks the customer's scenario files with the target data level. For each program module
		/// of the application, it finds the KundenProgramme entries with that module's identifier.
		/// For entries that belong to strKundenGuid, it removes every Text element from the
		/// customer file, then, for each listed scenario, removes every Text element from the
		/// scenario file and sets or adds DatumDatenStand under the scenario root.
		/// </summary>
		public override void UpdateToDatenstand(string strKundenGuid)
		{
			XPathDocument xpdKundenInfo = new XPathDocument(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + "KundenInfo.xml");
			XPathNavigator xpn5KundenInfo = xpdKundenInfo.CreateNavigator();

			foreach (ProgrammModul progModul in ConfigManager.getInstance().getApplicationDefinition().getProgramme())
			{
				// Only entries whose AktuellesProgrammIdentifier equals the identifier of a module
				// in the application definition are visited.
				XPathNodeIterator kundenInfoIterator = xpn5KundenInfo.Select("Kunden/KundenInfo/KundenInformationen/KPListe/KundenProgramme[AktuellesProgrammIdentifier='" + progModul.getProgrammIdentifier() + "']");
				while (kundenInfoIterator.MoveNext())
				{
					// KundenProgramme sits two levels below KundenInformationen, hence ../../ to
					// reach the customer's GUID.
					string strKundenGuidNode = kundenInfoIterator.Current.SelectSingleNode("../../KundenGuid").Value;

					if(strKundenGuidNode.Equals(strKundenGuid))
					{
						// im XML der Ursprungskritik vorkommende dl:Text Node aller Kunden löschen
						XmlDocument kundendocument = new XmlDocument();
						kundendocument.XmlResolver = null;
						string kundenxml = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + strKundenGuid + FileUtilJN.SEPARATOR + strKundenGuid + ".xml";
						kundendocument.Load(kundenxml);
						XPathNavigator xpn10kunde = kundendocument.CreateNavigator();
						
						// Each pass selects the first remaining Text element again after deleting
						// the previous one, so the loop ends when none is left. The customer file
						// is cleaned and saved once per matching program entry.
						XPathNavigator xpnText = xpn10kunde.SelectSingleNode("//Text");
						
						while(xpnText != null)
						{
							xpnText.DeleteSelf();
							xpnText = xpn10kunde.SelectSingleNode("//Text");
						}
						kundendocument.Save(kundenxml);
						
						XPathNodeIterator allSzenarien = kundenInfoIterator.Current.Select("SListe/SzenarioInformationen");
						while (allSzenarien.MoveNext())
						{
							string szenarioRefGUID = allSzenarien.Current.SelectSingleNode("SzenarioGUID").Value;
							string refKlassenname = allSzenarien.Current.SelectSingleNode("SzenarioRef/KlassenName").Value;
							
							// Keeps only the part after the last dot of the class name, which is
							// the root element of the scenario file, so A.B.C becomes C. A name
							// without a dot, or whose only dot is at index 0, is used unchanged.
							int indexPunkt = refKlassenname.LastIndexOf(".");
							if(indexPunkt > 0)
							{
								refKlassenname = refKlassenname.Substring(indexPunkt + 1);
							}
							
							XmlDocument szenariodocument = new XmlDocument();
							szenariodocument.XmlResolver = null;
							// Scenario files live below the common customer data path at customer
							// GUID, program identifier, scenario GUID and then a file named after
							// the scenario GUID with the suffix _s.xml.
							string szenarienxml = ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() + strKundenGuid + FileUtilJN.SEPARATOR + progModul.getProgrammIdentifier() + FileUtilJN.SEPARATOR + szenarioRefGUID + FileUtilJN.SEPARATOR + szenarioRefGUID + "_s.xml";
							szenariodocument.Load(szenarienxml);
							XPathNavigator xpn10szenario = szenariodocument.CreateNavigator();
							
							xpnText = xpn10szenario.SelectSingleNode("//Text");

							// im XML der Ursprungskritik vorkommende dl:Text Node aller Szenarien löschen
							if(xpnText != null)
							{
								while(xpnText != null)
								{
									xpnText.DeleteSelf();
									xpnText = xpn10szenario.SelectSingleNode("//Text");
								}
							}
							
							// Datum in alle Szenarien schreiben
							XPathNavigator xpnDatumDatenStand = xpn10szenario.SelectSingleNode(refKlassenname + "/DatumDatenStand");
							
							// An existing DatumDatenStand gets the date as a typed value.
							// Otherwise a new element, formatted with the format string s, is
							// appended to the root. If no root element named refKlassenname
							// exists, the else branch throws.
							if(xpnDatumDatenStand != null)
							{
								xpnDatumDatenStand.SetTypedValue(getDatenStandToConvert().getDateTime());
							}
							else
							{
								xpnDatumDatenStand = xpn10szenario.SelectSingleNode(refKlassenname);
								xpnDatumDatenStand.AppendChild("<DatumDatenStand>" + getDatenStandToConvert().toString("s") + "</DatumDatenStand>");
							}
							
							szenariodocument.Save(szenarienxml);
						}
					}
				}
			}
		}
	}
}
