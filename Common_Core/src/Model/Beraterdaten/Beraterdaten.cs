/*
 * Holds one record of Beraterdaten as a tree of serializable, cloneable objects: a Berufstaetiger
 * with address and contact data, a BeraterStatus with one sub-object per Vermittlerstatus kind,
 * Beteiligungen flags, Ombudsleute, an Erlaubnisbehoerde and a Registerstelle. Constructors build
 * the whole tree eagerly. BeraterStatus may also take starting values from ConfigManager when it
 * is created. Each class exposes its private fields twice, through get/set methods and through C#
 * properties, and both paths read and write the same field. sindPflichtfelderBefuellt walks the
 * tree and reports whether the required fields are filled, adding checks that depend on the chosen
 * Vermittlerstatus and on the checkfuerErstinformationen flag.
 */
using System;
using Common_Base.Config;
using EvraRia.Util;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Personendaten;

namespace Common_Core.Model.Beraterdaten
{
    /// <summary>
    /// With [Serializable], field-based serializers store the private fields below rather than the
    /// properties. Renaming or retyping a field therefore changes the stored shape of this object
    /// and of every child object that carries the same attribute.
    /// </summary>
    [Serializable]
    public class Beraterdaten : ICloneable
    {
        /// <summary>
        /// Has no initializer, so it reads 0 until setVersion or the Version property assigns it.
        /// </summary>
        private int version;
        /// <summary>
        /// Has no initializer, so it is null until setBeraterId is called. It is the only field
        /// here that has a get/set pair but no C# property.
        /// </summary>
        private String beraterId;
        /// <summary>
        /// Created in the constructor. sindPflichtfelderBefuellt dereferences it and its Adresse
        /// without null checks.
        /// </summary>
        private Berufstaetiger berater;
        /// <summary>
        /// Created in the constructor. Its Vermittlerstatus decides which status-specific block of
        /// sindPflichtfelderBefuellt runs.
        /// </summary>
        private BeraterStatus beraterStatus;
        /// <summary>
        /// Created in the constructor. sindPflichtfelderBefuellt never reads it.
        /// </summary>
        private Beteiligungen beteiligungen;
        /// <summary>
        /// Created in the constructor. Only the first Ombudsmann held here is checked by
        /// sindPflichtfelderBefuellt.
        /// </summary>
        private Ombudsleute ombudsleute;
        /// <summary>
        /// Created in the constructor. sindPflichtfelderBefuellt reads it only when
        /// checkfuerErstinformationen is true.
        /// </summary>
        private Erlaubnisbehoerde erlaubnisbehoerde;
        /// <summary>
        /// Created in the constructor. sindPflichtfelderBefuellt never reads it.
        /// </summary>
        private Registerstelle registerstelle;

        /// <summary>
        /// Creates every child object so that the chained getter calls in sindPflichtfelderBefuellt
        /// work on a fresh instance. Creating BeraterStatus here may read defaults from
        /// ConfigManager, so a new Beraterdaten can start with a preset Vermittlerstatus and preset
        /// Ausschliesslichkeitsvertreter texts.
        /// </summary>
        public Beraterdaten()
        {
            berater = new Berufstaetiger();
            beraterStatus = new BeraterStatus();
            beteiligungen = new Beteiligungen();
            ombudsleute = new Ombudsleute();
            erlaubnisbehoerde = new Erlaubnisbehoerde();
            registerstelle = new Registerstelle();
        }

        // Version
        public void setVersion(int value)
        {
            // Stores the value as given, with no range check.
            this.version = value;
        }

        public int getVersion()
        {
            return version;
        }

        public void setBeraterId(String value)
        {
            // Stores the reference as given. Null is accepted.
            this.beraterId = value;
        }

        public String getBeraterId()
        {
            return beraterId;
        }

        // Berater
        public void setBerater(Berufstaetiger value)
        {
            // Replaces the whole Berufstaetiger with no null check. Setting null makes a later
            // sindPflichtfelderBefuellt call throw a NullReferenceException at its first
            // getBerater() chain.
            berater = value;
        }

        public Berufstaetiger getBerater()
        {
            return berater;
        }

        // Berater Status
        public void setBeraterStatus(BeraterStatus value)
        {
            // Replaces the whole status object, including every per-status sub-object and any
            // config defaults the old one had received.
            beraterStatus = value;
        }

        public BeraterStatus getBeraterStatus()
        {
            return beraterStatus;
        }

        // Beteiligungen
        public void setBeteiligungen(Beteiligungen value)
        {
            // Stores the reference as given. No check in this class reads it afterwards.
            beteiligungen = value;
        }

        public Beteiligungen getBeteiligungen()
        {
            return beteiligungen;
        }

        // Ombudsleute
        public void setOmbudsleute(Ombudsleute value)
        {
            // Accepts null, but sindPflichtfelderBefuellt then throws when it reaches
            // getOmbudsleute().getErsterOmbuds().
            this.ombudsleute = value;
        }

        public Ombudsleute getOmbudsleute()
        {
            return ombudsleute;
        }

        // Registerstelle
        public void setRegisterstelle(Registerstelle value)
        {
            // Stores the reference as given.
            registerstelle = value;
        }

        public Registerstelle getRegisterstelle()
        {
            return registerstelle;
        }

        // Erlaubnisbehoerde
        public void setErlaubnisbehoerde(Erlaubnisbehoerde value)
        {
            // Accepts null. A null value only throws in sindPflichtfelderBefuellt when
            // checkfuerErstinformationen is true, because the Erlaubnisbehoerde block is skipped
            // otherwise.
            erlaubnisbehoerde = value;
        }

        public Erlaubnisbehoerde getErlaubnisbehoerde()
        {
            return erlaubnisbehoerde;
        }

        /// <summary>
        /// Hands the work to ObjectUtilsJN.shallowCopy instead of building a new instance field by
        /// field as the child classes' Clone methods do. The child Clone methods are therefore not
        /// invoked from here.
        /// </summary>
        public Object Clone()
        {
            return ObjectUtilsJN.shallowCopy( this );
        }

        /// <summary>
        /// Runs a fixed sequence of checks and returns false at the first required field that
        /// StringUtilJN.isNullOrEmpty flags. It returns true only if every check that applies
        /// passes. The order is Berater name and Firma, Berater address, the optional
        /// Erlaubnisbehoerde block, the first Ombudsmann, and then at most one Vermittlerstatus
        /// block. For example, a fresh Beraterdaten whose Berufstaetiger strings still hold
        /// string.Empty returns false at the Firma check, before any other field is looked at.
        /// </summary>
        public bool sindPflichtfelderBefuellt( bool checkfuerErstinformationen )
        {
            // Name und Firma
            if( StringUtilJN.isNullOrEmpty( getBerater().getFirma() ) )
            {
                // Firma is required alongside Vorname and Name, so a private person without a
                // Firma entry does not pass.
                return false;
            }

            if( StringUtilJN.isNullOrEmpty( getBerater().getVorname() ) )
            {
                return false;
            }

            if( StringUtilJN.isNullOrEmpty( getBerater().getName() ) )
            {
                return false;
            }

            // Adresse
            if( StringUtilJN.isNullOrEmpty( getBerater().getAdresse().getStrasse() ) )
            {
                // For the Berater address all four parts are required: Strasse, Hausnummer, Plz
                // and Ort.
                return false;
            }

            if( StringUtilJN.isNullOrEmpty( getBerater().getAdresse().getHausnummer() ) )
            {
                return false;
            }

            if( StringUtilJN.isNullOrEmpty( getBerater().getAdresse().getPlz() ) )
            {
                return false;
            }

            if( StringUtilJN.isNullOrEmpty( getBerater().getAdresse().getOrt() ) )
            {
                return false;
            }

            // nur bei Erstinformation pruefen die Erlaubnisbehoerde
            if( checkfuerErstinformationen )
            {
                // This whole block is skipped when checkfuerErstinformationen is false. In that
                // case an empty Erlaubnisbehoerde does not affect the result.
                if( StringUtilJN.isNullOrEmpty( getErlaubnisbehoerde().getName() ) )
                {
                    return false;
                }

                // Like the Berater, the Erlaubnisbehoerde address needs all four parts. Only the
                // Name is checked besides the address.
                if( StringUtilJN.isNullOrEmpty( getErlaubnisbehoerde().getAdresse().getStrasse() ) )
                {
                    return false;
                }

                if( StringUtilJN.isNullOrEmpty( getErlaubnisbehoerde().getAdresse().getHausnummer() ) )
                {
                    return false;
                }

                if( StringUtilJN.isNullOrEmpty( getErlaubnisbehoerde().getAdresse().getPlz() ) )
                {
                    return false;
                }

                if( StringUtilJN.isNullOrEmpty( getErlaubnisbehoerde().getAdresse().getOrt() ) )
                {
                    return false;
                }
            }

            // Ombudsmann --> der erste Ombudsmann ist das Pflichtfeld, bei den anderen nicht mehr !
            if( StringUtilJN.isNullOrEmpty( getOmbudsleute().getErsterOmbuds().getFirma() ) )
            {
                // Only getErsterOmbuds() is checked. Any further Ombudsleute may stay empty
                // without failing this method.
                return false;
            }

            if( StringUtilJN.isNullOrEmpty( getOmbudsleute().getErsterOmbuds().getVorname() ) )
            {
                return false;
            }

            if( StringUtilJN.isNullOrEmpty( getOmbudsleute().getErsterOmbuds().getName() ) )
            {
                return false;
            }

            // For the first Ombudsmann only Plz and Ort of the address are required. Strasse and
            // Hausnummer are not checked here, unlike for the Berater and the Erlaubnisbehoerde.
            if( StringUtilJN.isNullOrEmpty( getOmbudsleute().getErsterOmbuds().getAdresse().getPlz() ) )
            {
                return false;
            }

            if( StringUtilJN.isNullOrEmpty( getOmbudsleute().getErsterOmbuds().getAdresse().getOrt() ) )
            {
                return false;
            }

            // Bei Ausschliesslich tätig als und gesellschaftsspezifischer Vertrieb wird muss der Inhalt von Feld 1 der Beraterdaten im Dropdown gewählt oder eingegeben werden.
            if( getBeraterStatus().getVermittlerstatus() == Vermittlerstatus.Ausschliesslichkeitsvertreter )
            {
                // Vermittlerstatus is nullable, and a null value compares unequal to every enum
                // member. With no status set, none of the status blocks below run, and the result
                // depends only on the checks above. Here both texts are required. The
                // BeraterStatus constructor may already have filled them from ConfigManager
                // defaults, so they can pass without further input.
                if( StringUtilJN.isNullOrEmpty( getBeraterStatus().getAusschliesslichkeitsvertreter().getTaetigAls() ) )
                {
                    // TaetigAls is checked before TaetigFuerGesellschaft, so an object missing
                    // both fails on TaetigAls.
                    return false;
                }

                if( StringUtilJN.isNullOrEmpty( getBeraterStatus().getAusschliesslichkeitsvertreter().getTaetigFuerGesellschaft() ) )
                {
                    return false;
                }
            }

            // Bei Makler wird der Inhalt von Feld 3 der Beraterdaten geprüft ob er nicht leer ist und Häkchen Rat gesetzt ist.
            if( getBeraterStatus().getVermittlerstatus() == Vermittlerstatus.Makler )
            {
                // Makler's chkRat starts as true. A Makler status with the default checkbox and an
                // empty GesellschaftenDesMaklers therefore returns false, while clearing the
                // checkbox skips the text check entirely.
                if( getBeraterStatus().getMakler().isCheckboxRat() )
                {
                    if( StringUtilJN.isNullOrEmpty( getBeraterStatus().getMakler().getGesellschaftenDesMaklers() ) )
                    {
                        return false;
                    }
                }
            }

            if( getBeraterStatus().getVermittlerstatus() == Vermittlerstatus.Mehrfachagent )
            {
                // The four statuses Mehrfachagent, Versicherungsvertreter,
                // Versicherungsvertreter341 and Versicherungsberater follow one pattern. Each
                // reads its own Mehrfachagent instance from BeraterStatus, and requires the
                // GesellschaftenNichtAusschliesslichVertreten text only when that instance's
                // NichtAusschliesslich radio button is selected. Only the instance that matches
                // the current status is consulted. For example, with status Versicherungsberater,
                // an empty text in the mehrfachagent instance does not matter.
                if( getBeraterStatus().getMehrfachagent().isRadioButtonKundenInformationNichtAusschliesslich() )
                {
                    if( StringUtilJN.isNullOrEmpty( getBeraterStatus().getMehrfachagent()
                        .getGesellschaftenNichtAusschliesslichVertreten() ) )
                    {
                        return false;
                    }
                }
            }

            // Bei Versicherungsvertreter, das Feld Felder - > "Vermittlerstatus.Versicherungsvertreter"
            if( getBeraterStatus().getVermittlerstatus() == Vermittlerstatus.Versicherungsvertreter )
            {
                // This reads getVersicherungsvertreter(), a separate Mehrfachagent from the one
                // checked for the Mehrfachagent status.
                if( getBeraterStatus().getVersicherungsvertreter().isRadioButtonKundenInformationNichtAusschliesslich() )
                {
                    if( StringUtilJN.isNullOrEmpty( getBeraterStatus().getVersicherungsvertreter()
                        .getGesellschaftenNichtAusschliesslichVertreten() ) )
                    {
                        return false;
                    }
                }
            }

            // Bei Versicherungsvertreter 34d, das Feld Felder - > "Vermittlerstatus.Versicherungsvertreter341"
            if( getBeraterStatus().getVermittlerstatus() == Vermittlerstatus.Versicherungsvertreter341 )
            {
                // This reads getVersicherungsvertreter341(), which is again its own Mehrfachagent
                // instance.
                if( getBeraterStatus().getVersicherungsvertreter341().isRadioButtonKundenInformationNichtAusschliesslich() )
                {
                    if( StringUtilJN.isNullOrEmpty( getBeraterStatus().getVersicherungsvertreter341().
                        getGesellschaftenNichtAusschliesslichVertreten() ) )
                    {
                        return false;
                    }
                }
            }

            // Bei Versicherungsberater, das Feld Felder - > "Vermittlerstatus.Versicherungsberater"
            if( getBeraterStatus().getVermittlerstatus() == Vermittlerstatus.Versicherungsberater )
            {
                // This reads getVersicherungsberater(), the last of the four Mehrfachagent-typed
                // instances held by BeraterStatus.
                if( getBeraterStatus().getVersicherungsberater().isRadioButtonKundenInformationNichtAusschliesslich() )
                {
                    if( StringUtilJN.isNullOrEmpty( getBeraterStatus().getVersicherungsberater().
                        getGesellschaftenNichtAusschliesslichVertreten() ) )
                    {
                        return false;
                    }
                }
            }

            // Reached only when every applicable check passed. Beteiligungen, Registerstelle,
            // Kontaktdaten and the Berufstaetiger fields Titel, Filiale, Firmenlogo, Abschluss,
            // Gpnummer and Anrede never influence the result.
            return true;
        }

        /// <summary>
        /// The properties below wrap the same fields as the get/set methods. Writing through either
        /// path changes what the other returns.
        /// </summary>
        public int Version
        {
            get => version;
            set => this.version = value;
        }

        /// <summary>
        /// Like setBerater, the setter accepts null, with the same consequence for
        /// sindPflichtfelderBefuellt.
        /// </summary>
        public Berufstaetiger Berater
        {
            get => berater;
            set => berater = value;
        }

        public BeraterStatus BeraterStatus
        {
            get => beraterStatus;
            set => beraterStatus = value;
        }

        public Beteiligungen Beteiligungen
        {
            get => beteiligungen;
            set => beteiligungen = value;
        }

        public Ombudsleute Ombudsleute
        {
            get => ombudsleute;
            set => this.ombudsleute = value;
        }

        public Registerstelle Registerstelle
        {
            get => registerstelle;
            set => registerstelle = value;
        }

        public Erlaubnisbehoerde Erlaubnisbehoerde
        {
            get => erlaubnisbehoerde;
            set => erlaubnisbehoerde = value;
        }
    }

    /// <summary>
    /// Holds the chosen Vermittlerstatus together with one detail object per possible status. All
    /// detail objects exist at the same time, and sindPflichtfelderBefuellt looks only at the one
    /// matching the status.
    /// </summary>
    [Serializable]
    public class BeraterStatus : ICloneable
    {
        /// <summary>
        /// Created in the constructor. Its two texts may be prefilled from ConfigManager defaults.
        /// </summary>
        private Ausschliesslichkeitsvertreter ausschliesslichkeitsvertreter;
        /// <summary>
        /// Nullable, so "no status chosen" is representable. It stays null when
        /// ConfigManager.getInstance() returns null at construction, unless the config supplies a
        /// value.
        /// </summary>
        private Vermittlerstatus? vermittlerstatus;
        private Mehrfachagent mehrfachagent;
        /// <summary>
        /// Declared as Mehrfachagent like the next two fields, but each field gets its own instance
        /// in the constructor, so edits to one do not show in the others.
        /// </summary>
        private Mehrfachagent versicherungsvertreter;
        private Mehrfachagent versicherungsvertreter341;
        private Mehrfachagent versicherungsberater;
        private Makler makler;

        /// <summary>
        /// Creates the sub-objects first so that the config defaults can be written into
        /// ausschliesslichkeitsvertreter. ConfigManager.getInstance() is called once for the null
        /// test and again for each value read. When it returns null, vermittlerstatus stays null
        /// and the two Ausschliesslichkeitsvertreter texts keep their string.Empty initial values.
        /// </summary>
        public BeraterStatus()
        {
            ausschliesslichkeitsvertreter = new Ausschliesslichkeitsvertreter();
            mehrfachagent = new Mehrfachagent();
            makler = new Makler();
            versicherungsvertreter = new Mehrfachagent();
            versicherungsvertreter341 = new Mehrfachagent();
            versicherungsberater = new Mehrfachagent();
            
            if( ConfigManager.getInstance() != null )
            {
                // This default is applied every time a BeraterStatus is constructed, including
                // inside Clone, where it is overwritten right after.
                vermittlerstatus = ConfigManager.getInstance().getApplicationSettings().getDefaultSettings().
                    getBeraterdatenVermittlerstatus();
                // Both texts come from the application default settings. If no config is
                // available, they keep their string.Empty initial values.
                ausschliesslichkeitsvertreter.setTaetigAls( ConfigManager.getInstance().getApplicationSettings().
                    getDefaultSettings().getAusschliesslichkeitsvertreterTaetigAls() );
                ausschliesslichkeitsvertreter.setTaetigFuerGesellschaft( ConfigManager.getInstance().
                    getApplicationSettings().getDefaultSettings().getAusschliesslichkeitsvertreterTaetigFuerGesellschaft() );
            }
        }

        // Ausschliesslichkeitsvertreter
        public void setAusschliesslichkeitsvertreter( 
            Ausschliesslichkeitsvertreter value )
        {
            // Stores the given reference without copying it.
            this.ausschliesslichkeitsvertreter = value;
        }

        public Ausschliesslichkeitsvertreter getAusschliesslichkeitsvertreter()
        {
            return ausschliesslichkeitsvertreter;
        }

        // Mehrfachagent
        public void setMehrfachagent( Mehrfachagent value )
        {
            // Stores the given reference without copying it. The same applies to the other
            // sub-object setters in this class.
            this.mehrfachagent = value;
        }

        public Mehrfachagent getMehrfachagent()
        {
            return mehrfachagent;
        }

        // Versicherungsvertreter
        public void setVersicherungsvertreter( Mehrfachagent value )
        {
            this.versicherungsvertreter = value;
        }

        public Mehrfachagent getVersicherungsvertreter()
        {
            return versicherungsvertreter;
        }

        // Versicherungsberater
        public void setVersicherungsberater( Mehrfachagent value )
        {
            this.versicherungsberater = value;
        }

        public Mehrfachagent getVersicherungsberater()
        {
            return versicherungsberater;
        }

        // Makler
        public void setMakler( Makler value )
        {
            this.makler = value;
        }

        public Makler getMakler()
        {
            return makler;
        }

        public void setVermittlerstatus( Vermittlerstatus? value )
        {
            // Accepts null, which turns off every status-specific check in
            // sindPflichtfelderBefuellt.
            vermittlerstatus = value;
        }

        public Vermittlerstatus? getVermittlerstatus()
        {
            return vermittlerstatus;
        }

        public void setVersicherungsvertreter341( Mehrfachagent value )
        {
            versicherungsvertreter341 = value;
        }

        public Mehrfachagent getVersicherungsvertreter341()
        {
            return versicherungsvertreter341;
        }

        public object Clone()
        {
            // The new object runs the constructor, including the ConfigManager reads, and then
            // every field is overwritten with the original's values. The sub-objects are passed by
            // reference, so the clone and the original share the same
            // Ausschliesslichkeitsvertreter, Mehrfachagent and Makler instances. A change made
            // through one is visible through the other.
            BeraterStatus cloneBeraterStatus = new BeraterStatus();
            // Copies null as well, so a clone of an object without a status also has none, even if
            // the constructor had just loaded a config default.
            cloneBeraterStatus.setVermittlerstatus( getVermittlerstatus() );
            cloneBeraterStatus.setAusschliesslichkeitsvertreter( getAusschliesslichkeitsvertreter() );
            cloneBeraterStatus.setMehrfachagent( getMehrfachagent() );
            cloneBeraterStatus.setVersicherungsvertreter( getVersicherungsvertreter() );
            cloneBeraterStatus.setVersicherungsvertreter341( getVersicherungsvertreter341() );
            cloneBeraterStatus.setVersicherungsberater( getVersicherungsberater() );
            cloneBeraterStatus.setMakler( getMakler() );

            return cloneBeraterStatus;
        }

        public Ausschliesslichkeitsvertreter Ausschliesslichkeitsvertreter
        {
            get => this.ausschliesslichkeitsvertreter;
            set => this.ausschliesslichkeitsvertreter = value;
        }

        public Mehrfachagent Mehrfachagent
        {
            get => this.mehrfachagent;
            set => this.mehrfachagent = value;
        }

        public Mehrfachagent Versicherungsvertreter
        {
            get => this.versicherungsvertreter;
            set => this.versicherungsvertreter = value;
        }

        public Mehrfachagent Versicherungsberater
        {
            get => this.versicherungsberater;
            set => this.versicherungsberater = value;
        }

        public Makler Makler
        {
            get => this.makler;
            set => this.makler = value;
        }

        /// <summary>
        /// Same field as getVermittlerstatus and setVermittlerstatus, and null has the same
        /// meaning.
        /// </summary>
        public Vermittlerstatus? Vermittlerstatus
        {
            get => this.vermittlerstatus;
            set => this.vermittlerstatus = value;
        }

        public Mehrfachagent Versicherungsvertreter341
        {
            get => this.versicherungsvertreter341;
            set => this.versicherungsvertreter341 = value;
        }
    }

    /// <summary>
    /// Holds one person or company entry. All string fields start as string.Empty, so empty-value
    /// checks fail on a fresh instance without raising null errors.
    /// </summary>
    [Serializable]
    public class Berufstaetiger : ICloneable
    {
        private string name = string.Empty;
        private string vorname = string.Empty;
        /// <summary>
        /// Has no initializer and keeps its type's default value until setAnrede or the Anrede
        /// property assigns it.
        /// </summary>
        private Anrede anrede;
        /// <summary>
        /// Created in the constructor. sindPflichtfelderBefuellt chains into it directly.
        /// </summary>
        private Adresse adresse;
        private Kontaktdaten kontaktdaten;
        /// <summary>
        /// Required by sindPflichtfelderBefuellt together with vorname and name.
        /// </summary>
        private string firma = string.Empty;
        private string gpnummer = string.Empty;
        private string titel = string.Empty;
        private string filiale = string.Empty;
        private string firmenlogo = string.Empty;
        private string abschluss = string.Empty;

        /// <summary>
        /// Creates Adresse and Kontaktdaten so that getAdresse() and getKontaktdaten() return
        /// objects on a fresh instance. Clone depends on both being non-null.
        /// </summary>
        public Berufstaetiger()
        {
            adresse = new Adresse();
            kontaktdaten = new Kontaktdaten();
        }

        public void setFirma( String value )
        {
            // Accepts null, which replaces the string.Empty default.
            firma = value;
        }

        public String getFirma()
        {
            return firma;
        }

        public void setTitel( String value )
        {
            titel = value;
        }

        public String getTitel()
        {
            return titel;
        }

        public void setAdresse( Adresse value )
        {
            // Accepts null, but Clone and sindPflichtfelderBefuellt then throw when they
            // dereference the address.
            adresse = value;
        }

        public Adresse getAdresse()
        {
            return adresse;
        }

        public void setKontaktdaten( Kontaktdaten value )
        {
            this.kontaktdaten = value;
        }

        public Kontaktdaten getKontaktdaten()
        {
            return kontaktdaten;
        }

        public void setFirmenlogo( String value )
        {
            firmenlogo = value;
        }

        public String getFirmenlogo()
        {
            return firmenlogo;
        }

        public void setAbschluss( String value )
        {
            this.abschluss = value;
        }

        public String getAbschluss()
        {
            return abschluss;
        }

        public void setFiliale( String value )
        {
            this.filiale = value;
        }

        public String getFiliale()
        {
            return filiale;
        }

        public void setName( String value )
        {
            this.name = value;
        }

        public String getName()
        {
            return name;
        }

        public void setGpnummer( String value )
        {
            gpnummer = value;
        }

        public String getGpnummer()
        {
            return gpnummer;
        }

        public void setVorname( String value )
        {
            vorname = value;
        }

        public String getVorname()
        {
            return vorname;
        }

        public void setAnrede( Anrede value )
        {
            anrede = value;
        }

        public Anrede getAnrede()
        {
            return anrede;
        }

        /// <summary>
        /// Strings and Anrede are handed over as they are. Since strings are immutable, sharing
        /// their references has no visible effect. Adresse and Kontaktdaten are replaced by the
        /// results of their own Clone methods rather than the original references. Every field
        /// declared in this class is copied.
        /// </summary>
        public Object Clone()
        {
            Berufstaetiger cloneBerufstaetiger = new Berufstaetiger();
            cloneBerufstaetiger.setName( getName() );
            cloneBerufstaetiger.setVorname( getVorname() );
            cloneBerufstaetiger.setAnrede( getAnrede() );
            cloneBerufstaetiger.setFirma( getFirma() );
            cloneBerufstaetiger.setTitel( getTitel() );
            // Clone returns object, hence the cast. An Adresse.Clone result of another type would
            // throw InvalidCastException, and a null adresse throws NullReferenceException.
            cloneBerufstaetiger.setAdresse( (Adresse)getAdresse().Clone() );
            // Same pattern and the same failure cases as the Adresse line, applied to
            // Kontaktdaten.
            cloneBerufstaetiger.setKontaktdaten( (Kontaktdaten)getKontaktdaten().Clone() );
            cloneBerufstaetiger.setFirmenlogo( getFirmenlogo() );
            cloneBerufstaetiger.setAbschluss( getAbschluss() );
            cloneBerufstaetiger.setFiliale( getFiliale() );
            cloneBerufstaetiger.setGpnummer( getGpnummer() );

            return cloneBerufstaetiger;
        }

        public string Firma
        {
            get => firma;
            set => firma = value;
        }

        public string Titel
        {
            get => titel;
            set => titel = value;
        }

        public Adresse Adresse
        {
            get => adresse;
            set => adresse = value;
        }

        public Kontaktdaten Kontaktdaten
        {
            get => kontaktdaten;
            set => this.kontaktdaten = value;
        }

        public string Firmenlogo
        {
            get => firmenlogo;
            set => firmenlogo = value;
        }

        public string Abschluss
        {
            get => abschluss;
            set => this.abschluss = value;
        }

        public string Filiale
        {
            get => filiale;
            set => this.filiale = value;
        }

        public string Name
        {
            get => name;
            set => this.name = value;
        }

        public string Vorname
        {
            get => vorname;
            set => this.vorname = value;
        }

        public string Gpnummer
        {
            get => gpnummer;
            set => gpnummer = value;
        }

        public Anrede Anrede
        {
            get => anrede;
            set => anrede = value;
        }
    }

    /// <summary>
    /// Holds six yes/no flags and two names plus a BeteiligungsArt. isHatBeteiligungen condenses
    /// the six flags into one answer.
    /// </summary>
    [Serializable]
    public class Beteiligungen : ICloneable
    {
        /// <summary>
        /// Like the other five bool fields, it starts as false, so a fresh instance reports no
        /// Beteiligungen.
        /// </summary>
        private bool mutterunternehmenBesitztMehrAlsZehnProzentKapital;
        private bool mutterunternehmenBesitztMehrAlsZehnProzentStimmrechte;
        private bool versicherungsunternehmenBesitztMehrAlsZehnProzentKapital;
        private bool versicherungsunternehmenBesitztMehrAlsZehnProzentStimmrechte;
        /// <summary>
        /// Has no initializer and starts as null, unlike the Berufstaetiger strings, which start as
        /// string.Empty.
        /// </summary>
        private String nameDesMutterVersicherungsunternehmens;
        /// <summary>
        /// Starts at BeteiligungsArt.DefaultValue rather than the enum's zero value.
        /// </summary>
        private BeteiligungsArt artDerBeteiligung = BeteiligungsArt.DefaultValue;
        private bool vermittlungsfirmaBesitztMehrAlsZehnProzentKapitalEinesVersicherungsunternehmens;
        private bool vermittlungsfirmaBesitztMehrAlsZehnProzentStimmrechteEinesVersicherungsunternehmens;
        /// <summary>
        /// Also starts as null.
        /// </summary>
        private String nameDesVersicherungsunternehmens;

        // Beteiligungen
        public void setMutterunternehmenBesitztMehrAlsZehnProzentKapital( bool value )
        {
            mutterunternehmenBesitztMehrAlsZehnProzentKapital = value;
        }

        public bool isMutterunternehmenBesitztMehrAlsZehnProzentKapital()
        {
            return mutterunternehmenBesitztMehrAlsZehnProzentKapital;
        }

        public void setMutterunternehmenBesitztMehrAlsZehnProzentStimmrechte( bool value )
        {
            mutterunternehmenBesitztMehrAlsZehnProzentStimmrechte = value;
        }

        public Boolean isMutterunternehmenBesitztMehrAlsZehnProzentStimmrechte()
        {
            return mutterunternehmenBesitztMehrAlsZehnProzentStimmrechte;
        }

        public void setVersicherungsunternehmenBesitztMehrAlsZehnProzentKapital( bool value )
        {
            versicherungsunternehmenBesitztMehrAlsZehnProzentKapital = value;
        }

        public Boolean isVersicherungsunternehmenBesitztMehrAlsZehnProzentKapital()
        {
            return versicherungsunternehmenBesitztMehrAlsZehnProzentKapital;
        }

        public void setVersicherungsunternehmenBesitztMehrAlsZehnProzentStimmrechte( bool value )
        {
            versicherungsunternehmenBesitztMehrAlsZehnProzentStimmrechte = value;
        }

        public Boolean isVersicherungsunternehmenBesitztMehrAlsZehnProzentStimmrechte()
        {
            return versicherungsunternehmenBesitztMehrAlsZehnProzentStimmrechte;
        }

        public void setNameDesMutterVersicherungsunternehmens( String value )
        {
            nameDesMutterVersicherungsunternehmens = value;
        }

        public String getNameDesMutterVersicherungsunternehmens()
        {
            return nameDesMutterVersicherungsunternehmens;
        }

        public void setArtDerBeteiligung( BeteiligungsArt value )
        {
            artDerBeteiligung = value;
        }

        public BeteiligungsArt getArtDerBeteiligung()
        {
            return artDerBeteiligung;
        }

        public void setVermittlungsfirmaBesitztMehrAlsZehnProzentKapitalEinesVersicherungsunternehmens( bool value )
        {
            vermittlungsfirmaBesitztMehrAlsZehnProzentKapitalEinesVersicherungsunternehmens = value;
        }

        public bool isVermittlungsfirmaBesitztMehrAlsZehnProzentKapitalEinesVersicherungsunternehmens()
        {
            return vermittlungsfirmaBesitztMehrAlsZehnProzentKapitalEinesVersicherungsunternehmens;
        }

        public void setVermittlungsfirmaBesitztMehrAlsZehnProzentStimmrechteEinesVersicherungsunternehmens( bool value )
        {
            vermittlungsfirmaBesitztMehrAlsZehnProzentStimmrechteEinesVersicherungsunternehmens = value;
        }

        public bool isVermittlungsfirmaBesitztMehrAlsZehnProzentStimmrechteEinesVersicherungsunternehmens()
        {
            return vermittlungsfirmaBesitztMehrAlsZehnProzentStimmrechteEinesVersicherungsunternehmens;
        }

        public void setNameDesVersicherungsunternehmens( String value )
        {
            nameDesVersicherungsunternehmens = value;
        }

        public String getNameDesVersicherungsunternehmens()
        {
            return nameDesVersicherungsunternehmens;
        }

        public Object Clone()
        {
            // Copies all nine fields one by one into a new instance. None of them is a mutable
            // reference held by this class, so the copy is independent of the original.
            Beteiligungen cloneBeteiligungen = new Beteiligungen();
            cloneBeteiligungen.setMutterunternehmenBesitztMehrAlsZehnProzentKapital(
                isMutterunternehmenBesitztMehrAlsZehnProzentKapital() );
            cloneBeteiligungen.setMutterunternehmenBesitztMehrAlsZehnProzentStimmrechte(
                isMutterunternehmenBesitztMehrAlsZehnProzentStimmrechte() );
            cloneBeteiligungen.setVersicherungsunternehmenBesitztMehrAlsZehnProzentKapital(
                isVersicherungsunternehmenBesitztMehrAlsZehnProzentKapital() );
            cloneBeteiligungen.setVersicherungsunternehmenBesitztMehrAlsZehnProzentStimmrechte(
                isVersicherungsunternehmenBesitztMehrAlsZehnProzentStimmrechte() );
            cloneBeteiligungen.setNameDesMutterVersicherungsunternehmens( getNameDesMutterVersicherungsunternehmens() );
            cloneBeteiligungen.setArtDerBeteiligung( getArtDerBeteiligung() );
            cloneBeteiligungen.setVermittlungsfirmaBesitztMehrAlsZehnProzentKapitalEinesVersicherungsunternehmens(
                isVermittlungsfirmaBesitztMehrAlsZehnProzentKapitalEinesVersicherungsunternehmens() );
            cloneBeteiligungen.setVermittlungsfirmaBesitztMehrAlsZehnProzentStimmrechteEinesVersicherungsunternehmens(
                isVermittlungsfirmaBesitztMehrAlsZehnProzentStimmrechteEinesVersicherungsunternehmens() );
            cloneBeteiligungen.setNameDesVersicherungsunternehmens( getNameDesVersicherungsunternehmens() );

            return cloneBeteiligungen;
        }

        /// <summary>
        /// Returns true if at least one of the six flags is set. Names and ArtDerBeteiligung do not
        /// count. For example, with only NameDesVersicherungsunternehmens filled and every flag
        /// false, the result is false. With only the Vermittlungsfirma Stimmrechte flag true, it is
        /// true.
        /// </summary>
        public bool isHatBeteiligungen()
        {
            return ( mutterunternehmenBesitztMehrAlsZehnProzentKapital ||
                     mutterunternehmenBesitztMehrAlsZehnProzentStimmrechte ||
                     versicherungsunternehmenBesitztMehrAlsZehnProzentKapital ||
                     versicherungsunternehmenBesitztMehrAlsZehnProzentStimmrechte ||
                     vermittlungsfirmaBesitztMehrAlsZehnProzentKapitalEinesVersicherungsunternehmens ||
                     vermittlungsfirmaBesitztMehrAlsZehnProzentStimmrechteEinesVersicherungsunternehmens );
        }

        public bool MutterunternehmenBesitztMehrAlsZehnProzentKapital
        {
            get => mutterunternehmenBesitztMehrAlsZehnProzentKapital;
            set => mutterunternehmenBesitztMehrAlsZehnProzentKapital = value;
        }

        public bool MutterunternehmenBesitztMehrAlsZehnProzentStimmrechte
        {
            get => mutterunternehmenBesitztMehrAlsZehnProzentStimmrechte;
            set => mutterunternehmenBesitztMehrAlsZehnProzentStimmrechte = value;
        }

        public bool VersicherungsunternehmenBesitztMehrAlsZehnProzentKapital
        {
            get => versicherungsunternehmenBesitztMehrAlsZehnProzentKapital;
            set => versicherungsunternehmenBesitztMehrAlsZehnProzentKapital = value;
        }

        public bool VersicherungsunternehmenBesitztMehrAlsZehnProzentStimmrechte
        {
            get => versicherungsunternehmenBesitztMehrAlsZehnProzentStimmrechte;
            set => versicherungsunternehmenBesitztMehrAlsZehnProzentStimmrechte = value;
        }

        public string NameDesMutterVersicherungsunternehmens
        {
            get => this.nameDesMutterVersicherungsunternehmens;
            set => this.nameDesMutterVersicherungsunternehmens = value;
        }

        public BeteiligungsArt ArtDerBeteiligung
        {
            get => artDerBeteiligung;
            set => artDerBeteiligung = value;
        }

        public bool VermittlungsfirmaBesitztMehrAlsZehnProzentKapitalEinesVersicherungsunternehmens
        {
            get => vermittlungsfirmaBesitztMehrAlsZehnProzentKapitalEinesVersicherungsunternehmens;
            set => vermittlungsfirmaBesitztMehrAlsZehnProzentKapitalEinesVersicherungsunternehmens = value;
        }

        public bool VermittlungsfirmaBesitztMehrAlsZehnProzentStimmrechteEinesVersicherungsunternehmens
        {
            get => vermittlungsfirmaBesitztMehrAlsZehnProzentStimmrechteEinesVersicherungsunternehmens;
            set => vermittlungsfirmaBesitztMehrAlsZehnProzentStimmrechteEinesVersicherungsunternehmens = value;
        }

        public string NameDesVersicherungsunternehmens
        {
            get => this.nameDesVersicherungsunternehmens;
            set => this.nameDesVersicherungsunternehmens = value;
        }
    }

    /// <summary>
    /// Holds a Name and an Adresse. Both are non-null after construction.
    /// </summary>
    [Serializable]
    public class Erlaubnisbehoerde : ICloneable
    {
        private Adresse adresse;
        private String name;

        /// <summary>
        /// Name starts as String.Empty, and the address is created here so that
        /// sindPflichtfelderBefuellt can chain into getAdresse().
        /// </summary>
        public Erlaubnisbehoerde()
        {
            adresse = new Adresse();
            name = String.Empty;
        }

        public void setName( String value )
        {
            name = value;
        }

        public String getName()
        {
            return name;
        }

        public void setAdresse( Adresse value )
        {
            // Accepts null, but Clone then throws, and so does sindPflichtfelderBefuellt when
            // checkfuerErstinformationen is true.
            adresse = value;
        }

        public Adresse getAdresse()
        {
            return adresse;
        }

        public Object Clone()
        {
            // Copies the name and replaces the address with the result of Adresse.Clone instead of
            // the original reference.
            Erlaubnisbehoerde cloneErlaubnisbehoerde = new Erlaubnisbehoerde();
            cloneErlaubnisbehoerde.setName( getName() );
            cloneErlaubnisbehoerde.setAdresse( (Adresse)getAdresse().Clone() );

            return cloneErlaubnisbehoerde;
        }

        public string Name
        {
            get => name;
            set => name = value;
        }

        public Adresse Adresse
        {
            get => adresse;
            set => adresse = value;
        }
    }

    /// <summary>
    /// Holds the two texts that sindPflichtfelderBefuellt requires when the status is
    /// Ausschliesslichkeitsvertreter.
    /// </summary>
    [Serializable]
    public class Ausschliesslichkeitsvertreter : ICloneable
    {
        private string taetigFuerGesellschaft = String.Empty;
        /// <summary>
        /// This field backs getTaetigAls, setTaetigAls and the TaetigAls property.
        /// </summary>
        private string taetigkeitAls = String.Empty;

        // Ausschliesslichkeitsvertreter
        public void setTaetigFuerGesellschaft( String value )
        {
            taetigFuerGesellschaft = value;
        }

        public String getTaetigFuerGesellschaft()
        {
            return taetigFuerGesellschaft;
        }

        public void setTaetigAls( String value )
        {
            this.taetigkeitAls = value;
        }

        public String getTaetigAls()
        {
            return taetigkeitAls;
        }

        public Object Clone()
        {
            // Both values are strings, so the new instance keeps no mutable link to the original.
            Ausschliesslichkeitsvertreter cloneAusschliesslichkeitsvertreter = new Ausschliesslichkeitsvertreter();
            cloneAusschliesslichkeitsvertreter.setTaetigFuerGesellschaft( getTaetigFuerGesellschaft() );
            cloneAusschliesslichkeitsvertreter.setTaetigAls( getTaetigAls() );

            return cloneAusschliesslichkeitsvertreter;
        }

        /// <summary>
        /// Same field as getTaetigFuerGesellschaft and setTaetigFuerGesellschaft.
        /// </summary>
        public string TaetigFuerGesellschaft
        {
            get => taetigFuerGesellschaft;
            set => taetigFuerGesellschaft = value;
        }

        public string TaetigAls
        {
            get => this.taetigkeitAls;
            set => this.taetigkeitAls = value;
        }
    }

    /// <summary>
    /// Holds a checkbox flag and a text. The flag controls whether sindPflichtfelderBefuellt
    /// requires the text when the status is Makler.
    /// </summary>
    [Serializable]
    public class Makler : ICloneable
    {
        /// <summary>
        /// Starts as true, so by default a Makler must have GesellschaftenDesMaklers filled to pass
        /// the required-field check.
        /// </summary>
        private bool chkRat = true;
        /// <summary>
        /// Starts as String.Empty, so a fresh Makler with the default checkbox fails that check.
        /// </summary>
        private string gesellschaftenDesMaklers = String.Empty;

        // Makler
        public void setCheckboxRat( bool value )
        {
            this.chkRat = value;
        }

        public bool isCheckboxRat()
        {
            return chkRat;
        }

        public void setGesellschaftenDesMaklers( String value )
        {
            this.gesellschaftenDesMaklers = value;
        }

        public String getGesellschaftenDesMaklers()
        {
            return gesellschaftenDesMaklers;
        }

        public Object Clone()
        {
            // The new Makler starts with chkRat true, but the next line overwrites it with the
            // original's value, so a cleared checkbox stays cleared in the copy.
            Makler cloneMakler = new Makler();
            cloneMakler.setCheckboxRat( isCheckboxRat() );
            cloneMakler.setGesellschaftenDesMaklers( getGesellschaftenDesMaklers() );
            return cloneMakler;
        }

        /// <summary>
        /// Wraps the chkRat field, the same one read by isCheckboxRat and written by
        /// setCheckboxRat.
        /// </summary>
        public bool CheckboxRat
        {
            get => chkRat;
            set => this.chkRat = value;
        }

        public string GesellschaftenDesMaklers
        {
            get => gesellschaftenDesMaklers;
            set => this.gesellschaftenDesMaklers = value;
        }
    }
}
