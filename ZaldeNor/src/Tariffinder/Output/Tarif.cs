/*
 * Carries one result row of the tariff search: company, tariff name, four sub-notes, an overall
 * note, seal name, link data, an institute note, a rank and a firm key. Every value except the
 * firm key can be reached two ways, through Java-style get/set methods and through C# properties.
 * Both ways read and write the same private field, so a value set one way is seen the other way.
 * In CalculatorTarifFinder.calculate the full constructor fills everything but Rang, which the
 * ranking loop assigns afterwards over the sorted output list.
 */
using System;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;


namespace ZaldeNor.Tariffinder.Output
{
    /// <summary>
    /// [Serializable] lets field-based runtime serializers write all private fields, including the
    /// readonly firm key, so renaming or retyping a field changes what such a serializer writes.
    /// </summary>
    [Serializable]
    public sealed class Tarif
    {
        /// <summary>
        /// Readonly, so only the full constructor sets it; an instance made with the parameterless
        /// constructor keeps 0, and neither a setter method nor a property setter can change it
        /// later.
        /// </summary>
        private readonly Int32 firmenKey;
        private String unternehmen;
        private String tarifBezeichnung;
        private Decimal noteTransparenz;
        private Decimal noteFlexibilitaet;
        private Decimal noteSicherheit;
        private Decimal noteRendite;
        /// <summary>
        /// In calculate this receives the weighted sum of the four notes, not the table's
        /// NoteGesamt column, and the output list is sorted and ranked by this value.
        /// </summary>
        private Decimal noteGesamt;
        private String siegelname;
        private String linkBezeichnung;
        private String link;
        private String homepagelink;
        /// <summary>
        /// In calculate this receives the row's own NoteGesamt column, so it holds the unweighted
        /// overall note next to the weighted one in noteGesamt.
        /// </summary>
        private Decimal noteGesamtInstitut;
        /// <summary>
        /// Decimal although the ranking only writes whole places; the constructor does not set it,
        /// so it is 0 until setRang or Rang is used.
        /// </summary>
        private Decimal rang;

        /// <summary>
        /// Leaves every string null and every decimal, including firmenKey, at 0.
        /// </summary>
        public Tarif()
        {
          
        }

        /// <summary>
        /// Parameter order differs from field order: noteGesamtInstitut, firmenkey and homepagelink
        /// come last, after link. Several decimal parameters sit side by side, so swapped decimal
        /// arguments still compile, and callers must match them by position.
        /// </summary>
        public Tarif(String unternehmen, String tarifBezeichnung, Decimal noteTransparenz, Decimal noteFlexibilitaet, Decimal noteSicherheit, Decimal noteRendite, Decimal noteGesamt,String siegelname, String linkbezeichnung, String link, Decimal noteGesamtInstitut, Int32 firmenkey, String homepagelink)
        {
            this.unternehmen = unternehmen;
            this.tarifBezeichnung = tarifBezeichnung;
            this.noteTransparenz = noteTransparenz;
            this.noteFlexibilitaet = noteFlexibilitaet;
            this.noteSicherheit = noteSicherheit;
            this.noteRendite = noteRendite;
            this.noteGesamt = noteGesamt;
            this.siegelname = siegelname;
            this.linkBezeichnung = linkbezeichnung;
            this.link = link;
            this.homepagelink = homepagelink;
            this.noteGesamtInstitut = noteGesamtInstitut;
            this.firmenKey = firmenkey;
        }

        public void setUnternehmen(String value)
        {
            this.unternehmen = value;
        }

        public String getUnternehmen()
        {
            return this.unternehmen;
        }

        public void setTarifBezeichnung(String value)
        {
            this.tarifBezeichnung = value;
        }

        public String getTarifBezeichnung()
        {
            return this.tarifBezeichnung;
        }

        public void setNoteTransparenz(Decimal value)
        {
            this.noteTransparenz = value;
        }

        public Decimal getNoteTransparenz()
        {
            return this.noteTransparenz;
        }

        public void setNoteFlexibilitaet(Decimal value)
        {
            this.noteFlexibilitaet = value;
        }

        public Decimal getNoteFlexibilitaet()
        {
            return this.noteFlexibilitaet;
        }

        public void setNoteSicherheit(Decimal value)
        {
            this.noteSicherheit = value;
        }

        public Decimal getNoteSicherheit()
        {
            return this.noteSicherheit;
        }

        public void setNoteRendite(Decimal value)
        {
            this.noteRendite = value;
        }

        public Decimal getNoteRendite()
        {
            return this.noteRendite;
        }

        public void setNoteGesamt(Decimal value)
        {
            this.noteGesamt = value;
        }

        public Decimal getNoteGesamt()
        {
            return this.noteGesamt;
        }

        public void setSiegelname(String value)
        {
            this.siegelname = value;
        }

        public String getSiegelname()
        {
            return this.siegelname;
        }

        public void setLinkBezeichnung(String value)
        {
            this.linkBezeichnung = value;
        }

        public String getLinkBezeichnung()
        {
            return this.linkBezeichnung;
        }

        public void setLink(String value)
        {
            this.link = value;
        }

        public String getLink()
        {
            return this.link;
        }

        public void setHomepagelink(String value)
        {
            this.homepagelink = value;
        }

        public String getHomepagelink()
        {
            return this.homepagelink;
        }

        public void setNoteGesamtInstitut(Decimal value)
        {
            this.noteGesamtInstitut = value;
        }

        public Decimal getNoteGesamtInstitut()
        {
            return this.noteGesamtInstitut;
        }

        /// <summary>
        /// The ranking in calculate writes the dense place here, e.g. 1, 1, 2 for three tariffs
        /// whose first two rounded totals are equal.
        /// </summary>
        public void setRang(Decimal value)
        {
            this.rang = value;
        }

        public Decimal getRang()
        {
            return this.rang;
        }

        /// <summary>
        /// The firm key offers only read access, in both method and property form.
        /// </summary>
        public Int32 getFirmenKey()
        {
            return this.firmenKey;
        }

        /// <summary>
        /// The properties below mirror the get/set pairs above field by field; FirmenKey is the
        /// only one without a setter.
        /// </summary>
        public String Unternehmen
        {
            get { return this.unternehmen; }
            set { this.unternehmen = value; }
        }
        public String TarifBezeichnung
        {
            get { return this.tarifBezeichnung; }
            set { this.tarifBezeichnung = value; }
        }
        public Decimal NoteTransparenz
        {
            get { return this.noteTransparenz; }
            set { this.noteTransparenz = value; }
        }
        public Decimal NoteFlexibilitaet
        {
            get { return this.noteFlexibilitaet; }
            set { this.noteFlexibilitaet = value; }
        }
        public Decimal NoteSicherheit
        {
            get { return this.noteSicherheit; }
            set { this.noteSicherheit = value; }
        }
        public Decimal NoteRendite
        {
            get { return this.noteRendite; }
            set { this.noteRendite = value; }
        }
        public Decimal NoteGesamt
        {
            get { return this.noteGesamt; }
            set { this.noteGesamt = value; }
        }
        public String Siegelname
        {
            get { return this.siegelname; }
            set { this.siegelname = value; }
        }
        public String LinkBezeichnung
        {
            get { return this.linkBezeichnung; }
            set { this.linkBezeichnung = value; }
        }
        public String Link
        {
            get { return this.link; }
            set { this.link = value; }
        }
        public String Homepagelink
        {
            get { return this.homepagelink; }
            set { this.homepagelink = value; }
        }
        public Decimal NoteGesamtInstitut
        {
            get { return this.noteGesamtInstitut; }
            set { this.noteGesamtInstitut = value; }
        }
        public Decimal Rang
        {
            get { return this.rang; }
            set { this.rang = value; }
        }
        public Int32 FirmenKey
        {
            get { return this.firmenKey; }
        }

    }
}
