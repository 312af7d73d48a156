using System;
using System.Collections.Generic;
using EvraRia.Util;

namespace Common_Base.Lizenz
{
  public class LicenseOBVARA
  {
    public LicenseOBVARA()
    {
    }

    /// <summary>
    /// Erzeugt fuer die Softwarelizenz einen neuen Key nach diesem Muster:
    ///
    ///   4 Stellen : Produkt-Id als Hexwert
    ///   8 Stellen : Ende Software-Lizenz als Hexwert (aus DateTime-Obj.)
    ///   2 Stellen : Testtage als Hexwert
    ///   bis 20 Stellen : zufaellige Hexwerte
    ///   5 Stellen : Quersumme der ASCII-Werte der oberen 20 Zeichen als Hexwert
    /// </summary>
    public String generatelicenseKey(int productId, DateTimeJN date, int testdays, bool permanent, bool onlyDate)
    {
      String guid = GuidUtilJN.getNewGuid("N");

      String newKey = productId.ToString("X4");
      if (permanent)
      {//permanente Lizenz
        DateTimeJN endDate = new DateTimeJN(9998, 12, 31);
        newKey += Convert.ToInt32(endDate.toODate()).ToString("X8");
        newKey += "00";//Unbegrenzt gueltig
      }
      else
      {
        newKey += Convert.ToInt32(date.toODate()).ToString("X8"); //8-Stellen aus Tag -> Hex
        if (onlyDate)
        {
          newKey += "00"; //Nur Datum zaehlt, keine Testtage
        }
        else
        {
          newKey += testdays.ToString("X2"); //2-stellen aus Testtage -> Hex
        }
      }
      newKey += guid.Substring(0, 20 - newKey.Length);   //bis 20 Stellen auffuellen ->Random Hex
      newKey = newKey.ToUpper();                          //In Grossbuchstaben umwandeln
      int quersumme = generateQuersumme(newKey);       //Pruefsumme ueber die bisher aufgebaute Zeichenkette
      newKey += quersumme.ToString("X5");

      return appendSpecifiedStr(25, "-", newKey.ToCharArray());
    }

    private int generateQuersumme(String text)
    {
      int quersumme = 0;
      List<int> ascii = new List<int>();
      foreach (char c in text)
      {
        ascii.Add(c);
      }
      foreach (int am in ascii)
      { // ermitteln Quersumme der ASCII-Werte
        quersumme += am;
      }
      return quersumme;
    }

    /// <summary>
    /// Fuegt in eine Zeichenkette evtl. Bindestriche zum trennen ein.
    /// </summary>
    private String appendSpecifiedStr(int length, String str, char[] newKey)
    {
      String licenseKey = String.Empty;

      for (int x = 0; x < length; x++)
      {//Lizenzstring ist 25 Zeichen lang
        int j = x;
        for (int i = x; i < 5 + x; i++)
        {//zu je 5 Zeichen
          licenseKey += newKey[i];
          j = i + 1;
        }
        if (j == length)
        {//wenn abgearbeitet, fertig
          break;
        }
        x = j - 1;
        licenseKey += str;
      }

      return licenseKey;
    }

    public Boolean isValidlicenseKey(String licenseKey, int productId)
    {
      String key = licenseKey.Replace("-", String.Empty);
      int chkQSumme = Convert.ToInt32(key.Substring(20, 5), 16);
      int gewonnenQSumme = generateQuersumme(key.Substring(0, 20));

      if (gewonnenQSumme == chkQSumme)
      {
        return getProductId(licenseKey).Equals(productId);//wenn Quersummen stimmen, den Key auf Gueltigkeit pruefen
      }
      return false;
    }

    public Boolean isPermanetLicense(String licenseKey)
    {
      String key = licenseKey.Replace("-", String.Empty);
      String strDtm = key.Substring(4, 8);
      int dtm = Convert.ToInt32(strDtm, 16);

      DateTimeJN date = DateTimeJN.fromODate(dtm);
      return date.Equals(new DateTimeJN(9998, 12, 31));//wann Lizenz endet
    }

    public DateTimeJN getLicenseEndDate(String licenseKey)
    {
      String key = licenseKey.Replace("-", String.Empty);
      String strDtm = key.Substring(4, 8);
      int dtm = Convert.ToInt32(strDtm, 16);

      DateTimeJN date = DateTimeJN.fromODate(dtm);
      return date;//wann Lizenz endet
    }

    public int getTestDays(String licenseKey)
    {
      String key = licenseKey.Replace("-", String.Empty);
      String strTests = key.Substring(12, 2);
      int testCount = Convert.ToInt32(strTests, 16);

      return testCount; //welchen Wert haben die Testtage
    }

    public int getProductId(String licenseKey)
    {
      String key = licenseKey.Replace("-", String.Empty);
      String strPid = key.Substring(0, 4);
      int productId = Convert.ToInt32(strPid, 16);

      return productId;//welche Produkt-Id
    }
  }
}
