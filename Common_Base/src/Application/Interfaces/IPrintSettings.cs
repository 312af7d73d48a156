/*
 * Declares getter/setter pairs for print settings: a list of PrintSettingsDetail entries, a
 * GraphicsColor and a DeckblattVariante. GraphicsColor has only two distinct values, colour and
 * black-and-white, and its other names are aliases of these.
 */
using Common_Base.Print;
using Common_Base.Types.Chart.Enums;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection.Interfaces;

namespace Common_Base.Application.Interfaces {
    /// <summary>
    /// Druckeinstellungen
    /// </summary>
    public interface IPrintSettings {
        void setPrintSettingsDetailListe(IListJN<PrintSettingsDetail> value);
        IListJN<PrintSettingsDetail> getPrintSettingsDetailListe();
        void setGrafikfarbe(GraphicsColor value);
        GraphicsColor getGrafikfarbe();
        void setDeckblattVariante(DeckblattVariante value);
        DeckblattVariante getDeckblattVariante();
    }
}
