using System;

using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace Common_Core.Model.Basisdaten {
  /// <summary>
  /// Stellt die Prozentwerte für die Berechnung im Rentenprodukte Programm bereit und speichert sie.
  /// </summary>
  [Serializable()]
  public class RentenprodukteParameter : ICloneable {    

    /// <summary>
    /// Rates are stored as fractions, not as percent numbers. For example, 0.03m means 3 % and
    /// 0.015m means 1.5 %.
    /// </summary>
    private decimal bruttoVerrentungsZinssatz = 0.03m;
    private decimal steigerungBetrieblichePrivateRenten = 0.015m;

    /// <summary>
    /// The default SER rates rise with the tier: 0.04m is 4 %, 0.06m is 6 % and 0.08m is 8 %.
    /// </summary>
    private decimal serZins1 = 0.04m;
    private decimal serZins2 = 0.06m;
    private decimal serZins3 = 0.08m;

    /// <summary>
    /// Bruttorenditen
    /// </summary>
    private ProduktVarianten basisrente;
    /// <summary>
    /// Each product type keeps its own rates per product variant. Only the two private types share
    /// one object.
    /// </summary>
    private ProduktVarianten riester;
    private ProduktVarianten privateRente;
    private ProduktVarianten bav_DV;
    private ProduktVarianten bav_PK;
    private ProduktVarianten bav_PF;
    private ProduktVarianten bav_UK;
    private ProduktVarianten bav_DZ;

    /// <summary>
    /// Standard Konstruktor.
    /// </summary>
    public RentenprodukteParameter() {      
      // Every product type gets its own ProduktVarianten object. This lets the rate methods call
      // getVariante without a null check on a freshly built instance.
      this.basisrente = new ProduktVarianten();
      this.riester = new ProduktVarianten();
      this.privateRente = new ProduktVarianten();
      this.bav_DV = new ProduktVarianten();
      this.bav_PK = new ProduktVarianten();
      this.bav_PF = new ProduktVarianten();
      this.bav_UK = new ProduktVarianten();
      this.bav_DZ = new ProduktVarianten();
      this.bav_DZ = new ProduktVarianten();
    }

    /// <summary>
    /// Setter für die BruttoVerrentungsZinssatz
    /// </summary>
    public void setBruttoVerrentungsZinssatz(decimal value) {
      // The value is stored as given, without a range check.
      this.bruttoVerrentungsZinssatz = value;
    }
    /// <summary>
    /// Getter für die BruttoVerrentungsZinssatz
    /// </summary>
    public decimal getBruttoVerrentungsZinssatz() {
      return this.bruttoVerrentungsZinssatz;
    }
    /// <summary>
    /// Setter für SteigerungBetriebsrenten
    /// </summary>
    public void setSteigerungBetrieblichePrivateRenten(decimal value) {
      this.steigerungBetrieblichePrivateRenten = value;
    }
    /// <summary>
    /// Getter für SteigerungBetriebsrenten
    /// </summary>    
    public decimal getSteigerungBetrieblichePrivateRenten() {
      return this.steigerungBetrieblichePrivateRenten;
    }
    /// <summary>
    /// Setter für SER-Zins 1 (1 zwischen 1 und 2 Kindern ist Satz 2 gültig)
    /// </summary>    
    public void setSERZins1(decimal value) {
      // The value is stored as given, without a range check or any ordering check against SER
      // rates 2 and 3.
      this.serZins1 = value;
    }
    /// <summary>
    /// Getter für SER-Zins 1 (1 zwischen 1 und 2 Kindern ist Satz 2 gültig)
    /// </summary>    
    public decimal getSERZins1() {
      return this.serZins1;
    }
    /// <summary>
    /// Setter für SER-Zins 2 (2 zwischen 1 und 2 Kindern ist Satz 2 gültig)
    /// </summary>    
    public void setSERZins2(decimal value) {
      this.serZins2 = value;
    }
    /// <summary>
    /// Getter für SER-Zins 2 (2 zwischen 1 und 2 Kindern ist Satz 2 gültig)
    /// </summary>    
    public decimal getSERZins2() {
      return this.serZins2;
    }
    /// <summary>
    /// Setter für SER-Zins 3 (3 oder mehr Kinder)
    /// </summary>    
    public void setSERZins3(decimal value) {
      this.serZins3 = value;
    }
    /// <summary>
    /// Getter für SER-Zins für 3 oder mehr Kinder
    /// </summary>    
    public decimal getSERZins3() {
      return this.serZins3;
    }    
    /// <summary>
    /// Setter für die Basisrente
    /// </summary>    
    public void setBasisrente(ProduktVarianten value) {
      // The reference is stored as passed, so later changes the caller makes to that object show
      // up here. A null value makes the rate methods for this type fail when they call
      // getVariante.
      this.basisrente = value;
    }
    /// <summary>
    /// Getter für die Basisrente
    /// </summary>    
    public ProduktVarianten getBasisrente() {
      return this.basisrente;
    }
    /// <summary>
    /// Setter für die Riester Rente
    /// </summary>    
    public void setRiester(ProduktVarianten value) {
      this.riester = value;
    }
    /// <summary>
    /// Getter für die Riester Rente
    /// </summary>    
    public ProduktVarianten getRiester() {
      return this.riester;
    }
    /// <summary>
    /// Setter für die private Rente
    /// </summary>    
    public void setPrivateRente(ProduktVarianten value) {
      this.privateRente = value;
    }
    /// <summary>
    /// Getter für die private Rente
    /// </summary>    
    public ProduktVarianten getPrivateRente() {
      return this.privateRente;
    }
    /// <summary>
    /// Setter für die BAV DV
    /// </summary>    
    public void setBAV_DV(ProduktVarianten value) {
      this.bav_DV = value;
    }
    /// <summary>
    /// Getter für die BAV DV
    /// </summary>    
    public ProduktVarianten getBAV_DV() {
      return this.bav_DV;
    }
    /// <summary>
    /// Setter für die BAV PK
    /// </summary>    
    public void setBAV_PK(ProduktVarianten value) {
      this.bav_PK = value;
    }
    /// <summary>
    /// Getter für die BAV PK
    /// </summary>    
    public ProduktVarianten getBAV_PK() {
      return this.bav_PK;
    }
    /// <summary>
    /// Setter für die BAV PF
    /// </summary>    
    public void setBAV_PF(ProduktVarianten value) {
      this.bav_PF = value;
    }
    /// <summary>
    /// Getter für die BAV PF
    /// </summary>    
    public ProduktVarianten getBAV_PF() {
      return this.bav_PF;
    }
    /// <summary>
    /// Setter für die BAV UK
    /// </summary>    
    public void setBAV_UK(ProduktVarianten value) {
      this.bav_UK = value;
    }
    /// <summary>
    /// Getter für die BAV UK
    /// </summary>    
    public ProduktVarianten getBAV_UK() {
      return this.bav_UK;
    }
    /// <summary>
    /// Setter für die BAV DZ
    /// </summary>    
    public void setBAV_DZ(ProduktVarianten value) {
      this.bav_DZ = value;
    }
    /// <summary>
    /// Getter für die BAV DZ
    /// </summary>    
    public ProduktVarianten getBAV_DZ() {
      return this.bav_DZ;
    }

    /// <summary>
    /// Getter für die Bruttorendite von Basisrente (DV), Riester, PK, Private Rente, PF, UK und DZ. Die 
    /// Werte sind für die Produktvarianten (kapital fondsgebunden, Rentenversicherung und Privatrentenversicherung) 
    /// hinterlegt, in Abhängigkeit vom RentenTyp wird die entsprechende Variante bestimmt. Die Kostenzuschläge 
    /// für PK, PF und UK unterscheiden sich je nach Produktvariante und Sterbetafel -> festgeschrieben auf R95-Tafel.
    /// </summary>
    /// <param name="produktvariante"></param>
    /// <param name="rententyp"></param>
    /// <returns></returns>
    public decimal getRendite(ProduktVariante? produktvariante, Rententyp rententyp) {
      // The produktvariante is nullable here but not in the setters. Whatever getVariante does
      // with null decides the result for a read without a variant.
      switch (rententyp) {
        case Rententyp.BASIS_BASIS: return this.getBasisrente().getVariante(produktvariante).getBruttorendite();
        case Rententyp.BAV_DV_BASIS: return this.getBAV_DV().getVariante(produktvariante).getBruttorendite();
        case Rententyp.PRIV_BASIS:
        // PRIV_BASIS and PRIV_RFB share the same privateRente object, so both types always return
        // the same return rate.
        case Rententyp.PRIV_RFB: return this.getPrivateRente().getVariante(produktvariante).getBruttorendite();
        case Rententyp.RIESTER_BASIS: return this.getRiester().getVariante(produktvariante).getBruttorendite();
        case Rententyp.BAV_PK_BASIS: return this.getBAV_PK().getVariante(produktvariante).getBruttorendite();
        case Rententyp.BAV_PF_BASIS: return this.getBAV_PF().getVariante(produktvariante).getBruttorendite();
        case Rententyp.BAV_UK_BASIS: return this.getBAV_UK().getVariante(produktvariante).getBruttorendite();
        case Rententyp.BAV_DZ_BASIS: return this.getBAV_DZ().getVariante(produktvariante).getBruttorendite();
      }
      // Any Rententyp without a case falls through to a return of 0. A new enum member therefore
      // reads as a zero return until a case is added here and in every sibling switch.
      return 0m;
    }

    /// <summary>
    /// Liefert den Verwaltungskostensatz aus den Basisparametern.
    /// </summary>
    /// <param name="rententyp"></param>
    /// <returns></returns>
    public decimal getVerwaltungskostenSatz(ProduktVariante? produktvariante, Rententyp rententyp) {
      switch (rententyp) {
        case Rententyp.BASIS_BASIS: return this.getBasisrente().getVariante(produktvariante).getVerwaltungskosten();
        case Rententyp.BAV_DV_BASIS: return this.getBAV_DV().getVariante(produktvariante).getVerwaltungskosten();
        case Rententyp.PRIV_BASIS:
        case Rententyp.PRIV_RFB: return this.getPrivateRente().getVariante(produktvariante).getVerwaltungskosten();
        case Rententyp.RIESTER_BASIS: return this.getRiester().getVariante(produktvariante).getVerwaltungskosten();
        case Rententyp.BAV_PK_BASIS: return this.getBAV_PK().getVariante(produktvariante).getVerwaltungskosten();
        case Rententyp.BAV_PF_BASIS: return this.getBAV_PF().getVariante(produktvariante).getVerwaltungskosten();
        case Rententyp.BAV_UK_BASIS: return this.getBAV_UK().getVariante(produktvariante).getVerwaltungskosten();
        case Rententyp.BAV_DZ_BASIS: return this.getBAV_DZ().getVariante(produktvariante).getVerwaltungskosten();
      }
      // A Rententyp without a case yields 0, the same as a configured rate of zero.
      return 0m;
    }
    /// <summary>
    /// Setzt Verwaltungskostensatz für alle Rententypen für die jeweilige Produktvariante in den Basisparametern.
    /// </summary>
    /// <param name="rententyp"></param>
    /// <returns></returns>
    public void setVerwaltungskostenSatz(decimal satz, ProduktVariante produktvariante, Rententyp rententyp) {
      // A Rententyp without a case is silently ignored, and no value is stored.
      switch (rententyp) {
        // getVariante returns the stored variant object, and this setter changes it in place, so
        // every holder of this ProduktVarianten sees the new rate.
        case Rententyp.BASIS_BASIS: this.getBasisrente().getVariante(produktvariante).setVerwaltungskosten(satz);
          break;
        case Rententyp.BAV_DV_BASIS: this.getBAV_DV().getVariante(produktvariante).setVerwaltungskosten(satz);
          break;
        case Rententyp.PRIV_BASIS:
        // Because PRIV_BASIS and PRIV_RFB share privateRente, setting the rate for one type also
        // changes what the other type reads.
        case Rententyp.PRIV_RFB: this.getPrivateRente().getVariante(produktvariante).setVerwaltungskosten(satz);
          break;
        case Rententyp.RIESTER_BASIS: this.getRiester().getVariante(produktvariante).setVerwaltungskosten(satz);
          break;
        case Rententyp.BAV_PK_BASIS: this.getBAV_PK().getVariante(produktvariante).setVerwaltungskosten(satz);
          break;
        case Rententyp.BAV_PF_BASIS: this.getBAV_PF().getVariante(produktvariante).setVerwaltungskosten(satz);
          break;
        case Rententyp.BAV_UK_BASIS: this.getBAV_UK().getVariante(produktvariante).setVerwaltungskosten(satz);
          break;
        case Rententyp.BAV_DZ_BASIS: this.getBAV_DZ().getVariante(produktvariante).setVerwaltungskosten(satz);
          break;
      }
    }

    /// <summary>
    /// Liefert den Abschlusskostensatz aus den Basisparametern.
    /// </summary>
    /// <param name="rententyp"></param>
    /// <returns></returns>
    public decimal getAbschlusskostenSatz(ProduktVariante? produktvariante, Rententyp rententyp) {
      switch (rententyp) {
        case Rententyp.BASIS_BASIS: return this.getBasisrente().getVariante(produktvariante).getAbschlusskosten();
        case Rententyp.BAV_DV_BASIS: return this.getBAV_DV().getVariante(produktvariante).getAbschlusskosten();
        case Rententyp.PRIV_BASIS:
        case Rententyp.PRIV_RFB: return this.getPrivateRente().getVariante(produktvariante).getAbschlusskosten();
        case Rententyp.RIESTER_BASIS: return this.getRiester().getVariante(produktvariante).getAbschlusskosten();
        case Rententyp.BAV_PK_BASIS: return this.getBAV_PK().getVariante(produktvariante).getAbschlusskosten();
        case Rententyp.BAV_PF_BASIS: return this.getBAV_PF().getVariante(produktvariante).getAbschlusskosten();
        case Rententyp.BAV_UK_BASIS: return this.getBAV_UK().getVariante(produktvariante).getAbschlusskosten();
        case Rententyp.BAV_DZ_BASIS: return this.getBAV_DZ().getVariante(produktvariante).getAbschlusskosten();
      }
      // A Rententyp without a case yields 0, the same as a configured rate of zero.
      return 0m;
    }
    /// <summary>
    /// Setzt Abschlusskostensatz für alle Rententypen für die jeweilige Produktvariante in den Basisparametern.
    /// </summary>
    /// <param name="rententyp"></param>
    /// <returns></returns>
    public void setAbschlusskostenSatz(decimal satz, ProduktVariante produktvariante, Rententyp rententyp) {
      // A Rententyp without a case is silently ignored, and no value is stored.
      switch (rententyp) {
        case Rententyp.BASIS_BASIS: this.getBasisrente().getVariante(produktvariante).setAbschlusskosten(satz);
          break;
        case Rententyp.BAV_DV_BASIS: this.getBAV_DV().getVariante(produktvariante).setAbschlusskosten(satz);
          break;
        case Rententyp.PRIV_BASIS:
        case Rententyp.PRIV_RFB: this.getPrivateRente().getVariante(produktvariante).setAbschlusskosten(satz);
          break;
        case Rententyp.RIESTER_BASIS: this.getRiester().getVariante(produktvariante).setAbschlusskosten(satz);
          break;
        case Rententyp.BAV_PK_BASIS: this.getBAV_PK().getVariante(produktvariante).setAbschlusskosten(satz);
          break;
        case Rententyp.BAV_PF_BASIS: this.getBAV_PF().getVariante(produktvariante).setAbschlusskosten(satz);
          break;
        case Rententyp.BAV_UK_BASIS: this.getBAV_UK().getVariante(produktvariante).setAbschlusskosten(satz);
          break;
        case Rententyp.BAV_DZ_BASIS: this.getBAV_DZ().getVariante(produktvariante).setAbschlusskosten(satz);
          break;
      }
    }

    /// <summary>
    /// Liefert die Anzahl der Jahre für Verteilung der Abschlusskosten aus den Basisparametern.
    /// </summary>
    /// <param name="rententyp"></param>
    /// <returns></returns>
    public int getAnzahlVerteiljahre(ProduktVariante? produktvariante, Rententyp rententyp) {
      switch (rententyp) {
        case Rententyp.BASIS_BASIS: return this.getBasisrente().getVariante(produktvariante).getVerteilung();
        case Rententyp.BAV_DV_BASIS: return this.getBAV_DV().getVariante(produktvariante).getVerteilung();
        case Rententyp.PRIV_BASIS:
        case Rententyp.PRIV_RFB: return this.getPrivateRente().getVariante(produktvariante).getVerteilung();
        case Rententyp.RIESTER_BASIS: return this.getRiester().getVariante(produktvariante).getVerteilung();
        case Rententyp.BAV_PK_BASIS: return this.getBAV_PK().getVariante(produktvariante).getVerteilung();
        case Rententyp.BAV_PF_BASIS: return this.getBAV_PF().getVariante(produktvariante).getVerteilung();
        case Rententyp.BAV_UK_BASIS: return this.getBAV_UK().getVariante(produktvariante).getVerteilung();
        case Rententyp.BAV_DZ_BASIS: return this.getBAV_DZ().getVariante(produktvariante).getVerteilung();
      }
      // A Rententyp not listed above gets five years instead of zero, unlike the rate getters.
      // Callers cannot tell this fallback from a stored value of five.
      return 5;//default
    }
    /// <summary>
    /// Setzt AnzahlVerteilJahre für alle Rententypen für die jeweilige Produktvariante in den Basisparametern.
    /// </summary>
    /// <param name="rententyp"></param>
    /// <returns></returns>
    public void setAnzahlVerteiljahre(int anzahlJahre, ProduktVariante produktvariante, Rententyp rententyp) {
      // A Rententyp without a case is silently ignored, and no value is stored.
      switch (rententyp) {
        // The year count is stored as given. This method checks neither zero nor negative values.
        case Rententyp.BASIS_BASIS: this.getBasisrente().getVariante(produktvariante).setVerteilung(anzahlJahre);
          break;
        case Rententyp.BAV_DV_BASIS: this.getBAV_DV().getVariante(produktvariante).setVerteilung(anzahlJahre);
          break;
        case Rententyp.PRIV_BASIS:
        case Rententyp.PRIV_RFB: this.getPrivateRente().getVariante(produktvariante).setVerteilung(anzahlJahre);
          break;
        case Rententyp.RIESTER_BASIS: this.getRiester().getVariante(produktvariante).setVerteilung(anzahlJahre);
          break;
        case Rententyp.BAV_PK_BASIS: this.getBAV_PK().getVariante(produktvariante).setVerteilung(anzahlJahre);
          break;
        case Rententyp.BAV_PF_BASIS: this.getBAV_PF().getVariante(produktvariante).setVerteilung(anzahlJahre);
          break;
        case Rententyp.BAV_UK_BASIS: this.getBAV_UK().getVariante(produktvariante).setVerteilung(anzahlJahre);
          break;
        case Rententyp.BAV_DZ_BASIS: this.getBAV_DZ().getVariante(produktvariante).setVerteilung(anzahlJahre);
          break;
      }
    }

    /// <summary>
    /// Setzt den Wert für die Produktvariante.
    /// </summary>
    /// <param name="produktvariante"></param>
    /// <param name="rententyp"></param>
    /// <param name="abschlusskosten"></param>
    /// <param name="rendite"></param>
    /// <param name="verteilung"></param>
    /// <param name="verwaltungskosten"></param>
    public void setValue(ProduktVariante produktvariante, Rententyp rententyp,
                         decimal abschlusskosten, decimal rendite, int verteilung,
                         decimal verwaltungskosten) {
      // All four values are passed to the ProduktVarianten of the selected type in a single call.
      // A Rententyp without a case stores nothing.
      switch (rententyp) {
        case Rententyp.BASIS_BASIS: this.getBasisrente().setValue(produktvariante, abschlusskosten, rendite, verteilung, verwaltungskosten);
          break;
        case Rententyp.BAV_DV_BASIS: this.getBAV_DV().setValue(produktvariante, abschlusskosten, rendite, verteilung, verwaltungskosten);
          break;
        case Rententyp.PRIV_BASIS:
        // This writes into the privateRente object that both PRIV_BASIS and PRIV_RFB use, so both
        // types change together.
        case Rententyp.PRIV_RFB: this.getPrivateRente().setValue(produktvariante, abschlusskosten, rendite, verteilung, verwaltungskosten);
          break;
        case Rententyp.RIESTER_BASIS: this.getRiester().setValue(produktvariante, abschlusskosten, rendite, verteilung, verwaltungskosten);
          break;
        case Rententyp.BAV_PK_BASIS: this.getBAV_PK().setValue(produktvariante, abschlusskosten, rendite, verteilung, verwaltungskosten);
          break;
        case Rententyp.BAV_PF_BASIS: this.getBAV_PF().setValue(produktvariante, abschlusskosten, rendite, verteilung, verwaltungskosten);
          break;
        case Rententyp.BAV_UK_BASIS: this.getBAV_UK().setValue(produktvariante, abschlusskosten, rendite, verteilung, verwaltungskosten);
          break;
        case Rententyp.BAV_DZ_BASIS: this.getBAV_DZ().setValue(produktvariante, abschlusskosten, rendite, verteilung, verwaltungskosten);
          break;
      }
    }

    /// <summary>
    /// Liefert ein Array mit den Brutto-Rendite Sätzen für die jeweilige Rentenart aus den Basisparametern.
    /// Index 0: fondsgebunden
    /// Index 1: Rentenversicherung
    /// Index 2: Privatrentenversicherung
    /// </summary>
    /// <param name="rententyp"></param>
    /// <returns></returns>
    public decimal[] getValues(Rententyp rententyp) {
      // A new decimal array holds zeros, so a Rententyp without a case returns three zeros rather
      // than null.
      decimal[] rendite = new decimal[3];

      switch (rententyp) {
        case Rententyp.BASIS_BASIS:
          // The index order is fixed: 0 is FONDS_GEBUNDEN, 1 is RENTENVERSICHERUNG and 2 is
          // PRIVATRENTENVERSICHERUNG. getValuesAsStr and its callers depend on this order.
          rendite[0] = this.getBasisrente().getVariante(ProduktVariante.FONDS_GEBUNDEN).getBruttorendite();
          rendite[1] = this.getBasisrente().getVariante(ProduktVariante.RENTENVERSICHERUNG).getBruttorendite();
          rendite[2] = this.getBasisrente().getVariante(ProduktVariante.PRIVATRENTENVERSICHERUNG).getBruttorendite();
          break;
        case Rententyp.BAV_DV_BASIS:
          rendite[0] = this.getBAV_DV().getVariante(ProduktVariante.FONDS_GEBUNDEN).getBruttorendite();
          rendite[1] = this.getBAV_DV().getVariante(ProduktVariante.RENTENVERSICHERUNG).getBruttorendite();
          rendite[2] = this.getBAV_DV().getVariante(ProduktVariante.PRIVATRENTENVERSICHERUNG).getBruttorendite();
          break;
        case Rententyp.PRIV_BASIS:
        case Rententyp.PRIV_RFB:
          rendite[0] = this.getPrivateRente().getVariante(ProduktVariante.FONDS_GEBUNDEN).getBruttorendite();
          rendite[1] = this.getPrivateRente().getVariante(ProduktVariante.RENTENVERSICHERUNG).getBruttorendite();
          rendite[2] = this.getPrivateRente().getVariante(ProduktVariante.PRIVATRENTENVERSICHERUNG).getBruttorendite();
          break;
        case Rententyp.RIESTER_BASIS:
          rendite[0] = this.getRiester().getVariante(ProduktVariante.FONDS_GEBUNDEN).getBruttorendite();
          rendite[1] = this.getRiester().getVariante(ProduktVariante.RENTENVERSICHERUNG).getBruttorendite();
          rendite[2] = this.getRiester().getVariante(ProduktVariante.PRIVATRENTENVERSICHERUNG).getBruttorendite();
          break;
        case Rententyp.BAV_PK_BASIS:
          rendite[0] = this.getBAV_PK().getVariante(ProduktVariante.FONDS_GEBUNDEN).getBruttorendite();
          rendite[1] = this.getBAV_PK().getVariante(ProduktVariante.RENTENVERSICHERUNG).getBruttorendite();
          rendite[2] = this.getBAV_PK().getVariante(ProduktVariante.PRIVATRENTENVERSICHERUNG).getBruttorendite();
          break;
        case Rententyp.BAV_PF_BASIS:
          rendite[0] = this.getBAV_PF().getVariante(ProduktVariante.FONDS_GEBUNDEN).getBruttorendite();
          rendite[1] = this.getBAV_PF().getVariante(ProduktVariante.RENTENVERSICHERUNG).getBruttorendite();
          rendite[2] = this.getBAV_PF().getVariante(ProduktVariante.PRIVATRENTENVERSICHERUNG).getBruttorendite();
          break;
        case Rententyp.BAV_UK_BASIS:
          rendite[0] = this.getBAV_UK().getVariante(ProduktVariante.FONDS_GEBUNDEN).getBruttorendite();
          rendite[1] = this.getBAV_UK().getVariante(ProduktVariante.RENTENVERSICHERUNG).getBruttorendite();
          rendite[2] = this.getBAV_UK().getVariante(ProduktVariante.PRIVATRENTENVERSICHERUNG).getBruttorendite();
          break;
        case Rententyp.BAV_DZ_BASIS:
          rendite[0] = this.getBAV_DZ().getVariante(ProduktVariante.FONDS_GEBUNDEN).getBruttorendite();
          rendite[1] = this.getBAV_DZ().getVariante(ProduktVariante.RENTENVERSICHERUNG).getBruttorendite();
          rendite[2] = this.getBAV_DZ().getVariante(ProduktVariante.PRIVATRENTENVERSICHERUNG).getBruttorendite();
          break;
      }

      return rendite;
    }

    /// <summary>
    /// Liefert ein Array mit den als Prozentwert formatierten Brutto-Rendite Sätzen für die jeweilige Rentenart aus den Basisparametern.
    /// Index 0: fondsgebunden
    /// Index 1: Rentenversicherung
    /// Index 2: Privatrentenversicherung
    /// </summary>
    /// <param name="rententyp"></param>
    /// <returns></returns>
    public String[] getValuesAsStr(Rententyp rententyp) {
      String[] rendite = new String[3];

      // This reuses getValues, so the string array keeps the same index order, and an unlisted
      // Rententyp gives three formatted zeros.
      decimal[] renditeFormatiert = this.getValues(rententyp);
      // The bound of 3 matches the fixed array length from getValues and must change together with
      // it.
      for (int i = 0; i < 3; ++i) {
        // How the percent text looks is decided by FormatJN.ProzentWert. This method only passes
        // each stored fraction to it.
        rendite[i] = FormatJN.ProzentWert(renditeFormatiert[i]);
      }

      return rendite;
    }

    /// <summary>
    /// This returns a RentenprodukteParameter as Object. Callers must cast the result, and every
    /// field added to the class must also be copied here.
    /// </summary>
    public Object Clone() {
      // The constructor already fills every field with defaults and fresh ProduktVarianten
      // objects. The setters below then overwrite all of them, so no default survives into the
      // copy.
      RentenprodukteParameter clone = new RentenprodukteParameter();

      // The decimal values are value types, so assigning them is enough for an independent copy.
      clone.setBruttoVerrentungsZinssatz(this.getBruttoVerrentungsZinssatz());
      clone.setSteigerungBetrieblichePrivateRenten(this.getSteigerungBetrieblichePrivateRenten());
      clone.setSERZins1(this.getSERZins1());
      clone.setSERZins2(this.getSERZins2());
      clone.setSERZins3(this.getSERZins3());
      // Each ProduktVarianten is copied through its own Clone rather than by sharing the
      // reference. This keeps changes to the copy's rates away from the original, as far as
      // ProduktVarianten.Clone copies its variants.
      clone.setBasisrente((ProduktVarianten)this.getBasisrente().Clone());
      clone.setPrivateRente((ProduktVarianten)this.getPrivateRente().Clone());
      clone.setRiester((ProduktVarianten)this.getRiester().Clone());
      clone.setBAV_DV((ProduktVarianten)this.getBAV_DV().Clone());
      clone.setBAV_PK((ProduktVarianten)this.getBAV_PK().Clone());
      clone.setBAV_PF((ProduktVarianten)this.getBAV_PF().Clone());
      clone.setBAV_UK((ProduktVarianten)this.getBAV_UK().Clone());
      clone.setBAV_DZ((ProduktVarianten)this.getBAV_DZ().Clone());

      return clone;
    }

    /// <summary>
    /// The property and the get and set methods use the same field, so a change made through either
    /// one is visible through the other.
    /// </summary>
    public decimal BruttoVerrentungsZinssatz {
      get { return bruttoVerrentungsZinssatz; }
      set { bruttoVerrentungsZinssatz = value; }
    }

    public decimal SteigerungBetrieblichePrivateRenten {
      get { return steigerungBetrieblichePrivateRenten; }
      set { steigerungBetrieblichePrivateRenten = value; }
    }

    public decimal SERZins1 {
      get { return serZins1; }
      set { serZins1 = value; }
    }

    public decimal SERZins2 {
      get { return serZins2; }
      set { serZins2 = value; }
    }

    public decimal SERZins3 {
      get { return serZins3; }
      set { serZins3 = value; }
    }

    /// <summary>
    /// This shares the field with getBasisrente and setBasisrente. Assigning here replaces the
    /// object that Clone and all rate methods use.
    /// </summary>
    public ProduktVarianten Basisrente {
      get { return basisrente; }
      set { basisrente = value; }
    }

    public ProduktVarianten Riester {
      get { return riester; }
      set { riester = value; }
    }

    public ProduktVarianten PrivateRente {
      get { return privateRente; }
      set { privateRente = value; }
    }

    public ProduktVarianten BAV_DV {
      get { return bav_DV; }
      set { bav_DV = value; }
    }

    public ProduktVarianten BAV_PK {
      get { return bav_PK; }
      set { bav_PK = value; }
    }

    public ProduktVarianten BAV_PF {
      get { return bav_PF; }
      set { bav_PF = value; }
    }

    public ProduktVarianten BAV_UK {
      get { return bav_UK; }
      set { bav_UK = value; }
    }

    public ProduktVarianten BAV_DZ {
      get { return bav_DZ; }
      set { bav_DZ = value; }
    }
  }
}
