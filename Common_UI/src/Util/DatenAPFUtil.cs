/*
 * Builds a JSON envelope whose content field carries an XML document describing the advisor and,
 * if one is given, the customer. getDatenAPF concatenates the XML by hand and passes each field
 * value through xmlText. It then escapes the finished XML with jsonText so it can sit inside a
 * JSON string literal next to the fixed contentModelType and contentType fields.
 */
using System.Security;
using System.Text;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Beraterdaten;
using Common_Core.Model.Kundendaten;

namespace Common_UI.Util
{
public class DatenAPFUtil
{
	public static string getDatenAPF(Common_Core.Model.Beraterdaten.Beraterdaten beraterdaten, Kunde kunde)
	{
		// Only HERR maps to MAENNLICH; every other Anrede value becomes WEIBLICH.
		Geschlecht geschlechtBerater = beraterdaten.Berater.getAnrede() == Anrede.HERR ? Geschlecht.MAENNLICH : Geschlecht.WEIBLICH;
		string modelContent, content;
        // Nationality, country of birth and federal state are always written as empty elements.
        // Telefon1 is written as telefon and Telefon2 as mobiltelefon.
        modelContent = "<?xml version='1.0' encoding='UTF-8' standalone='yes'?>" +
                                  "<beratungInput>" +
                                  "<berater>" +
                                  "<personendaten>" +
                                  "<titel>" + xmlText(beraterdaten.Berater.Titel) + "</titel>" +
                                  "<geschlecht>" + xmlText(geschlechtBerater) + "</geschlecht>" +
                                  "<vorname>" + xmlText(beraterdaten.Berater.Vorname) + "</vorname>" +
                                  "<name>" + xmlText(beraterdaten.Berater.Name) + "</name>" +
                                  "<nationalitaet></nationalitaet>" +
                                  "<geburtsland></geburtsland>" +
                                  "</personendaten>" +
                                  "<adressdaten>" +
                                  "<strasse>" + xmlText(beraterdaten.Berater.Adresse.Strasse) + "</strasse>" +
                                  "<hausnummer>" + xmlText(beraterdaten.Berater.Adresse.Hausnummer) + "</hausnummer>" +
                                  "<plz>" + xmlText(beraterdaten.Berater.Adresse.PLZ) + "</plz>" +
                                  "<ort>" + xmlText(beraterdaten.Berater.Adresse.Ort) + "</ort>" +
                                  "<land>" + xmlText(beraterdaten.Berater.Adresse.Land) + "</land>" +
                                  "<postfach>" + xmlText(beraterdaten.Berater.Adresse.Postfach) + "</postfach>" +
                                  "<bundesland></bundesland>" +
                                  "</adressdaten>" +
                                  "<kontaktdaten>" + 
                                  "<telefon>" + xmlText(beraterdaten.Berater.Kontaktdaten.Telefon1) + "</telefon>" +
                                  "<mobiltelefon>" + xmlText(beraterdaten.Berater.Kontaktdaten.Telefon2) + "</mobiltelefon>" +
                                  "<fax>" + xmlText(beraterdaten.Berater.Kontaktdaten.Fax) + "</fax>" +
                                  "<email>" + xmlText(beraterdaten.Berater.Kontaktdaten.Email) + "</email>" +
                                  "<homepage>" + xmlText(beraterdaten.Berater.Kontaktdaten.Homepage) + "</homepage>" +
                                  "</kontaktdaten>" +
                                  "</berater>";

            // A missing customer still yields an empty kunde element, so the root always contains
            // both berater and kunde.
            if (kunde == null)
            {
                modelContent += "<kunde/>";
            }
            else
            {
                // The customer part carries only personal data. The birth date is formatted as
                // yyyy-MM-dd without going through xmlText, and the address and contact sections
                // hold only empty placeholder elements.
                modelContent += "<kunde>" + 
                                 "<personendaten>" +
                                 "<titel>" + xmlText(kunde.Interessent.Titel) + "</titel>" +
                                 "<geschlecht>" + xmlText(kunde.Interessent.Geschlecht) + "</geschlecht>" +
                                 "<vorname>" + xmlText(kunde.Interessent.Vorname) + "</vorname>" +
                                 "<name>" + xmlText(kunde.Interessent.Name) + "</name>" + 
                                 "<geburtsdatum>" + kunde.Interessent.Geburtsdatum.getDateTime().ToString("yyyy-MM-dd") + "</geburtsdatum>" + 
                                 "<nationalitaet></nationalitaet>" + 
                                 "<geburtsland></geburtsland>" +
                                 "</personendaten>" +
                                 "<adressdaten>" +
                                 "<bundesland></bundesland>" +
                                 "</adressdaten>" +
                                 "<kontaktdaten>" +
                                 "<homepage></homepage>" +
                                 "</kontaktdaten>" +
                                 "</kunde>";
            }

		modelContent += "</beratungInput>";
        // The envelope's own line breaks sit between JSON tokens, where they are plain whitespace;
        // only the XML payload is escaped.
        content = "{\n\"contentModelType\": \"de.obvara.beratung.data.transfer.BeratungInput\",\n\"contentType\": \"application/xml\",\n\"content\": \"" + jsonText(modelContent) + "\"\n}";

        return content;
	}

	private static string xmlText(object value)
	{
		// Null becomes an empty string; other values use ToString and then have angle brackets,
		// ampersand, double and single quotes replaced by XML entities.
		return value == null ? string.Empty : SecurityElement.Escape(value.ToString());
	}

	private static string jsonText(string value)
	{
		StringBuilder sb = new StringBuilder(value.Length);
		foreach (char c in value)
		{
			// A backslash or double quote would end or corrupt the JSON string, so each gets a
			// leading backslash.
			if (c == '\\' || c == '"')
			{
				sb.Append('\\').Append(c);
			}
			else if (c < ' ')
			{
				sb.Append("\\u").Append(((int)c).ToString("x4"));
			}
			else
			{
				// All other characters, including non-ASCII ones, are copied unchanged, which JSON
				// permits inside strings.
				sb.Append(c);
			}
		}
		return sb.ToString();
	}
}
}
