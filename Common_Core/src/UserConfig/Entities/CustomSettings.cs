/*
 * Holds per-user settings: update and newsticker checks, license keys, mail server data, display
 * choices and the program identifiers whose short info is shown. Each value is reachable through a
 * get/is and set method pair and through a property over the same field. The constructor needs an
 * application context for the first start date. A static DataChanged event, shared by all
 * instances, can be registered, deregistered and raised through instance methods.
 */
using Common_Base.Application;
using Common_Base.Delegates;
using Common_Base.Types.Chart.Enums;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using System;

namespace Common_Core.UserConfig.Entities
{
  /// <summary>
  /// Merk- und Auswahllisten, die durch den User verändert werden können
  /// Es handelt sich hierbei i. d. R. um user-individuelle Einstellungen
  /// </summary>
  [Serializable]
  public class CustomSettings : ICloneable
  {
    private          bool                              checkOnlineUpdate          = true;
    private          bool                              checkNewsticker            = true;
    /// <summary>
    /// Both update dates start at 1753-01-01 until their setters store another date.
    /// </summary>
    private          DateTimeJN                        letzerErfolgreicherUpdateCheck = new DateTimeJN(1753, 1, 1);
    private          DateTimeJN                        letzerOnlineUpdateWarnhinweis = new DateTimeJN(1753, 1, 1);
    private          bool                              letztesUpdateErfolgreich   = true;
    /// <summary>
    /// Left at the default value of its type, like deckblatt and grafikfarbe, until set.
    /// </summary>
    private          OnlineUpdateErinnerungsZeitraum   onlineUpdateErinnerungsZeitraum;
    private          bool                              showHinweisRenditen        = true;
    private          bool                              useSpecialAnlageWuensche;
    /// <summary>
    /// Program identifiers whose short info is shown. The constructor creates it empty, and
    /// isShowKurzinfo and setShowKurzinfo need it non-null.
    /// </summary>
    private          IListJN<String>                   showKurzinfos;
    private          DeckblattVariante                 deckblatt;
    private          GraphicsColor                     grafikfarbe;
    /// <summary>
    /// Both license keys start as empty strings rather than null.
    /// </summary>
    private          String                            lizenzkey                  = String.Empty;
    private          String                            lizenzkeyOBVARA              = String.Empty;
    /// <summary>
    /// This initial value is replaced in the constructor by the application's calculation date.
    /// </summary>
    private          DateTimeJN                        firstStartDatum            = new DateTimeJN();
    private          bool                              useRiesterRentenVertrag    = true;
    private          String                            smtpProviderAdresse        = "mail.mailprovider.example";
    /// <summary>
    /// Port 25 is the standard SMTP port.
    /// </summary>
    private          int                               smtpProviderPort           = 25;
    private          String                            smtpProviderUser           = "SMTP_USER";
    private          String                            smtpProviderPasswort       = "SMTP_PASSWORD";
    private          bool istTariffinderAktiv = true;

    /**
     * <p>Default-Konstruktor.</p>
     */
    public CustomSettings()
    {
      // AppContextProvider must already hold an application context, since getApplicationContext()
      // is dereferenced here.
      this.firstStartDatum = AppContextProvider.getApplicationContext().getBerechnungsdatum();
      this.showKurzinfos = new ListJN<String>();
    }

    /**
     * <p>Kopiert das Object.</p>
     */
    public Object Clone()
    {
      // Returns whatever ObjectUtilsJN.shallowCopy produces for this instance, typed as Object, so
      // callers cast it back to CustomSettings.
      return ObjectUtilsJN.shallowCopy(this);
    }

    public void setCheckOnlineUpdate(bool value)
    {
      this.checkOnlineUpdate = value;
    }

    public bool isCheckOnlineUpdate()
    {
      return this.checkOnlineUpdate;
    }

    public void setLetzerErfolgreicherUpdateCheck(DateTimeJN value)
    {
      this.letzerErfolgreicherUpdateCheck = value;
    }

    public DateTimeJN getLetzerErfolgreicherUpdateCheck()
    {
      return (this.letzerErfolgreicherUpdateCheck);
    }

    public void setLetzerOnlineUpdateWarnhinweis(DateTimeJN value)
    {
      this.letzerOnlineUpdateWarnhinweis = value;
    }

    public DateTimeJN getLetzerOnlineUpdateWarnhinweis()
    {
      return (this.letzerOnlineUpdateWarnhinweis);
    }

    public void setLetztesUpdateErfolgreich(bool value)
    {
      this.letztesUpdateErfolgreich = value;
    }

    public bool isLetztesUpdateErfolgreich()
    {
      return this.letztesUpdateErfolgreich;
    }

    public void setOnlineUpdateErinnerungsZeitraum(OnlineUpdateErinnerungsZeitraum value)
    {
      this.onlineUpdateErinnerungsZeitraum = value;
    }

    public OnlineUpdateErinnerungsZeitraum getOnlineUpdateErinnerungsZeitraum()
    {
      return this.onlineUpdateErinnerungsZeitraum;
    }

    public void setUseSpecialAnlageWuensche(bool value)
    {
      this.useSpecialAnlageWuensche = value;
    }

    public bool isUseSpecialAnlageWuensche()
    {
      return this.useSpecialAnlageWuensche;
    }

    public void setDeckblatt(DeckblattVariante value)
    {
      this.deckblatt = value;
    }

    public DeckblattVariante getDeckblatt()
    {
      return this.deckblatt;
    }

    public void setGrafikfarbe(GraphicsColor value)
    {
      this.grafikfarbe = value;
    }

    public GraphicsColor getGrafikfarbe()
    {
      return this.grafikfarbe;
    }

    public void setLizenzkey(String value)
    {
      this.lizenzkey = value;
    }

    public String getLizenzkey()
    {
      return this.lizenzkey;
    }

    public void setLizenzkeyOBVARA(String value)
    {
      this.lizenzkeyOBVARA = value;
    }

    public String getLizenzkeyOBVARA()
    {
      return this.lizenzkeyOBVARA;
    }

    public void setUseRiesterRentenVertrag(bool value)
    {
      this.useRiesterRentenVertrag = value;
    }

    public bool isUseRiesterRentenVertrag()
    {
      return this.useRiesterRentenVertrag;
    }
    
    public void setSmtpProviderAdresse(String value)
    {
      this.smtpProviderAdresse = value;
    }

    public String getSmtpProviderAdresse()
    {
      return this.smtpProviderAdresse;
    }
    
    public void setSmtpProviderPort(int value)
    {
      this.smtpProviderPort = value;
    }

    public int getSmtpProviderPort()
    {
      return this.smtpProviderPort;
    }
    
    public void setSmtpProviderUser(String value)
    {
      this.smtpProviderUser = value;
    }

    public String getSmtpProviderUser()
    {
      return this.smtpProviderUser;
    }
    
    public void setSmtpProviderPasswort(String value)
    {
      this.smtpProviderPasswort = value;
    }

    public String getSmtpProviderPasswort()
    {
      return this.smtpProviderPasswort;
    }

    public void setFirstStartDatum(DateTimeJN value)
    {
      this.firstStartDatum = value;
    }

    public DateTimeJN getFirstStartDatum()
    {
      return (this.firstStartDatum);
    }

    public void setIstTariffinderAktiv(bool value)
    {
      this.istTariffinderAktiv = value;
    }

    public bool isIstTariffinderAktiv()
    {
      return this.istTariffinderAktiv;
    }

    public void setShowHinweisRenditen(bool value)
    {
      this.showHinweisRenditen = value;
    }

    public bool isShowHinweisRenditen()
    {
        return this.showHinweisRenditen;
    }

    public void setCheckNewsticker(bool value)
    {
        this.checkNewsticker = value;
    }

    public bool isCheckNewsticker()
    {
        return this.checkNewsticker;
    }

    /// <summary>
    /// Returns the live list, so changes made through it alter these settings directly and bypass
    /// the duplicate check in setShowKurzinfo.
    /// </summary>
    public IListJN<String> getShowKurzinfos()
    {
      return showKurzinfos;
    }

    /// <summary>
    /// Replaces the list outright. Passing null makes isShowKurzinfo and setShowKurzinfo throw, and
    /// passing an IListJN that is not a ListJN makes the ShowKurzinfos property getter fail its
    /// cast.
    /// </summary>
    public void setShowKurzinfos(IListJN<String> value)
    {
      this.showKurzinfos = value;
    }

    /// <summary>
    /// Ermittelt, ob ein Kurzinfo angezeigt werden soll.
    /// </summary>
    public bool isShowKurzinfo(String programIdentifier)
    {
      // A program's short info counts as shown exactly when its identifier is in the list.
      return getShowKurzinfos().contains(programIdentifier);
    }

    /// <summary>
    /// Setzt, ob ein Kurzinfos angezeigt werden soll.
    /// </summary>
    public void setShowKurzinfo(bool show, String programIdentifier)
    {
      // Adds only when absent and removes only when present, so repeated calls never create
      // duplicates. With [A], (true, A) changes nothing, (false, A) empties the list and (false,
      // B) does nothing.
      if (show && !isShowKurzinfo(programIdentifier))
      {
        getShowKurzinfos().add(programIdentifier);
      }
      else if (!show && isShowKurzinfo(programIdentifier))
      {
        getShowKurzinfos().remove(programIdentifier);
      }
    }

    /// <summary>
    /// Static, so one subscriber list is shared by every CustomSettings instance and outlives any
    /// single settings object.
    /// </summary>
    public static event DataChanged DataChangedEvent;

    public bool isDataChangedEventNULL()
    {
      return (DataChangedEvent == null);
    }

    public void registerDataChangedEvent(DataChanged dataChanged)
    {
      // Clears all existing subscribers, including ones added from other classes or instances, so
      // afterwards the given handler is the only one.
      DataChangedEvent = null;
      if (isDataChangedEventNULL())
      {
        DataChangedEvent += dataChanged;
      }
    }

    public void deregisterDataChangedEvent(DataChanged dataChanged)
    {
      // Removes every occurrence of the handler: each pass drops one occurrence, and once none is
      // left removal returns the same delegate, which ends the loop. For example [h, h, g] becomes
      // [h, g], then [g], then stays [g] and breaks; the loop also stops when no subscriber
      // remains.
      while (!isDataChangedEventNULL())
      {
        DataChanged vorher = DataChangedEvent;
        DataChangedEvent -= dataChanged;
        if (ReferenceEquals(vorher, DataChangedEvent))
        {
          break;
        }
      }
    }

    public void doDataChangedEvent()
    {
      // Raises only when at least one handler is subscribed. Handlers run synchronously on the
      // caller's thread, and an exception from one stops the later ones and reaches the caller.
      if (DataChangedEvent != null)
      {
        DataChangedEvent();
      }
    }

    /*================================================================================
     * Properties
     *================================================================================*/
    public bool CheckOnlineUpdate
    {
      // The properties read and write the same fields as the method pairs above, so both routes
      // always see the same state.
      get { return this.checkOnlineUpdate; }
      set { this.checkOnlineUpdate = value; }
    }

    public DateTimeJN LetzerErfolgreicherUpdateCheck
    {
      get { return (this.letzerErfolgreicherUpdateCheck); }
      set { this.letzerErfolgreicherUpdateCheck = value; }
    }

    public DateTimeJN LetzerOnlineUpdateWarnhinweis
    {
        get { return (this.letzerOnlineUpdateWarnhinweis); }
        set { this.letzerOnlineUpdateWarnhinweis = value; }
    }

    public bool LetztesUpdateErfolgreich
    {
      get { return (this.letztesUpdateErfolgreich); }
      set { this.letztesUpdateErfolgreich = value; }
    }

    public OnlineUpdateErinnerungsZeitraum OnlineUpdateErinnerungsZeitraum
    {
      get { return this.onlineUpdateErinnerungsZeitraum; }
      set { this.onlineUpdateErinnerungsZeitraum = value; }
    }

    public bool UseSpecialAnlageWuensche
    {
      get { return (this.useSpecialAnlageWuensche); }
      set { this.useSpecialAnlageWuensche = value; }
    }

    public DeckblattVariante Deckblatt
    {
      get { return this.deckblatt; }
      set { this.deckblatt = value; }
    }

    public GraphicsColor Grafikfarbe
    {
      get { return this.grafikfarbe; }
      set { this.grafikfarbe = value; }
    }
    
    public String Lizenzkey
    {
      get { return this.lizenzkey; }
      set { this.lizenzkey = value; }
    }
    
    public String LizenzkeyOBVARA
    {
      get { return this.lizenzkeyOBVARA; }
      set { this.lizenzkeyOBVARA = value; }
    }

    public bool UseRiesterRentenVertrag
    {
      get { return this.useRiesterRentenVertrag; }
      set { this.useRiesterRentenVertrag = value; }
    }
    
    /// <remarks>
    /// Mailprovideradresse
    /// </remarks>
    public String SmtpProviderAdresse
    {
      get { return this.smtpProviderAdresse; }
      set { this.smtpProviderAdresse = value; }
    }

    /// <remarks>
    /// Mailproviderport
    /// </remarks>
    public int SmtpProviderPort
    {
      get { return this.smtpProviderPort; }
      set { this.smtpProviderPort = value; }
    }

    /// <remarks>
    /// SMTP-User
    /// </remarks>
    public String SmtpProviderUser
    {
      get { return this.smtpProviderUser; }
      set { this.smtpProviderUser = value; }
    }

    /// <remarks>
    /// SMTP-User-Passwort
    /// </remarks>
    public String SmtpProviderPasswort
    {
      get { return this.smtpProviderPasswort; }
      set { this.smtpProviderPasswort = value; }
    }

    public DateTimeJN FirstStartDatum
    {
      get { return (this.firstStartDatum); }
      set { this.firstStartDatum = value; }
    }

    public bool IstTariffinderAktiv
    {
      get { return (this.istTariffinderAktiv); }
      set { this.istTariffinderAktiv = value; }
    }

    public bool ShowHinweisRenditen
    {
        get { return this.showHinweisRenditen; }
        set { this.showHinweisRenditen = value; }
    }

    public bool CheckNewsticker
    {
        get { return this.checkNewsticker; }
        set { this.checkNewsticker = value; }
    }

    public ListJN<String> ShowKurzinfos
    {
      // Casts the stored IListJN to ListJN, so this getter throws if a different IListJN
      // implementation was stored through setShowKurzinfos.
      get { return (ListJN<String>)getShowKurzinfos(); }
      set { setShowKurzinfos(value); }
    }
  }
}
