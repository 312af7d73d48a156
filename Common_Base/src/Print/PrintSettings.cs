/*
 * Print options held once per application context: a list of named checkbox states, a graphics
 * colour and a cover sheet variant. getInstance creates the object on first use and stores it in
 * the context, so later calls get that stored instance.
 */
using Common_Base.Application.Interfaces;
using Common_Base.Types.Chart.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Types.Enums;

namespace Common_Base.Print
{
  public class PrintSettings: IPrintSettings
  {
    private IListJN<PrintSettingsDetail> printSettingsDetailListe;
    private GraphicsColor grafikFarbe;
    private DeckblattVariante deckblattVariante;

    /// <summary>
    /// Defaults are an empty detail list, DeckblattVariante.Variante1 and GraphicsColor.FARBE.
    /// </summary>
    public PrintSettings()
    {
      printSettingsDetailListe = new ListJN<PrintSettingsDetail>();
      this.deckblattVariante = DeckblattVariante.Variante1;
      this.grafikFarbe = GraphicsColor.FARBE;
    }

    /// <summary>
    /// Returns whatever the context holds, which need not be a PrintSettings if another
    /// IPrintSettings was stored there first.
    /// </summary>
    public static IPrintSettings getInstance()
    {
      IAppContext appContext = Common_Base.Application.AppContextProvider.getApplicationContext();
      if (appContext.getPrintSettings() == null)
      {
        appContext.setPrintSettings(new PrintSettings());
      }
      return appContext.getPrintSettings();
    }

    public void setPrintSettingsDetailListe(IListJN<PrintSettingsDetail> value) { this.printSettingsDetailListe = value; }
    public IListJN<PrintSettingsDetail> getPrintSettingsDetailListe() { return this.printSettingsDetailListe; }
    public void setGrafikfarbe(GraphicsColor value) { this.grafikFarbe = value; }
    public GraphicsColor getGrafikfarbe() { return this.grafikFarbe; }
    public void setDeckblattVariante(DeckblattVariante value) { this.deckblattVariante = value; }
    public DeckblattVariante getDeckblattVariante() { return this.deckblattVariante; }
  }
}
