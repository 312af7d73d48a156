/*
 * Builds the areas of the start page: each area is a white panel with a text label above a column
 * of module buttons. A subclass passes its text to the base constructor, then calls addModul for
 * each module id or addButton directly. addModul adds a button, labelled with the module's program
 * name, only when the application definition returns the module. Buttons stack downward in the
 * order they are added. The start page must call setStartProgrammClick after construction, because
 * it wires the handler only to buttons that already exist.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Config;
using Common_Base.Config.Entities.Types;
using Common_UI.ApplicationFrames;
using Infragistics.Win.Misc;

namespace DrateMex.ApplicationControls
{
    /// <summary>
    /// One area of the start page: a short text and a button per advisory module of the area. A
    /// button's Tag is the module id (or "Angebotssoftware" for the quotes program); the start page
    /// hands in the handler that starts it. Modules the configuration does not hold get no button.
    /// </summary>
    public class UCStartseiteBase : UserControl
    {
        /// <summary>
        /// The signature matches EventHandler, so a handler can be wrapped in new
        /// EventHandler(handler) when it is attached.
        /// </summary>
        public delegate void StartProgrammClickEventHandler(object sender, EventArgs e);

        /// <summary>
        /// Holds the buttons made by addButton, in order of creation; setStartProgrammClick walks
        /// this list.
        /// </summary>
        private readonly List<UltraButton> buttons = new List<UltraButton>();
        private readonly UltraLabel lblText = new UltraLabel();
        /// <summary>
        /// Y position of the next button. It starts at 70, just below the label, which ends at 16 +
        /// 48 = 64.
        /// </summary>
        private int naechsteZeile = 70;

        public UCStartseiteBase(string text)
        {
            BackColor = Color.White;
            lblText.Text = text;
            lblText.Location = new Point(16, 16);
            lblText.Size = new Size(520, 48);
            Controls.Add(lblText);
        }

        /// <summary>Adds the button of a module, if the configuration knows the module.</summary>
        protected void addModul(string programmIdentifier)
        {
            // A null result means the configuration lacks the module, and the area silently gets
            // no button for it.
            ProgrammModul modul = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul(programmIdentifier);
            if (modul != null)
            {
                addButton(modul.getProgrammName(), programmIdentifier);
            }
        }

        protected UltraButton addButton(string text, string tag)
        {
            // Buttons are 28 high and 36 apart, which leaves an 8 pixel gap. For example, the
            // first button sits at y 70, the second at 106 and the third at 142.
            UltraButton button = new UltraButton { Text = text, Tag = tag, Location = new Point(16, naechsteZeile), Size = new Size(320, 28) };
            naechsteZeile += 36;
            buttons.Add(button);
            Controls.Add(button);
            return button;
        }

        public void setStartProgrammClick(StartProgrammClickEventHandler handler)
        {
            foreach (UltraButton button in buttons)
            {
                // A button added with a null Tag, such as the support button, fails this test and
                // keeps only its own Click handler. Each call adds the handler again, so calling
                // twice starts a program twice per click.
                if (button.Tag is string)
                {
                    button.Click += new EventHandler(handler);
                }
            }
        }
    }

    public class UCBeratung : UCStartseiteBase
    {
        public UCBeratung() : base("Einstieg in die Beratung: Analyse der Versorgung und Vergleich von Vorsorgeprodukten.")
        {
            // With none of these ids configured, the area shows only its text.
            foreach (string modul in new[] { "ASt", "RRP", "FenleBex", "VER", "BRASANOR", "INVEST" }) addModul(modul);
        }
    }

    public class UCAltersvorsorge : UCStartseiteBase
    {
        public UCAltersvorsorge() : base("Altersvorsorge: Versorgungsbedarf, Produktempfehlung und Umsetzung.")
        {
            foreach (string modul in new[] { "DRAMEVAN", "BAVCheck" }) addModul(modul);
        }
    }

    public class UCBavBeratung : UCStartseiteBase
    {
        public UCBavBeratung() : base("Betriebliche Altersversorgung: Beratung des Arbeitnehmers und des Arbeitgebers.")
        {
            foreach (string modul in new[] { "BAVGR2", "BAVAGFR", "VALNENO" }) addModul(modul);
        }
    }

    public class UCRisiko : UCStartseiteBase
    {
        public UCRisiko() : base("Risikovorsorge: Absicherung der Arbeitskraft, schwerer Krankheiten, des Todesfalls und mehr.")
        {
            foreach (string modul in new[] { "BIO", "BOPT", "ROPT" }) addModul(modul);
        }
    }

    public class UCEinmalanlagen : UCStartseiteBase
    {
        public UCEinmalanlagen() : base("Einmalanlagen: Anlage eines Einmalbeitrags und Sofortrente.")
        {
            foreach (string modul in new[] { "EBT", "TORRAREL" }) addModul(modul);
        }
    }

    public class UCAngebotsSoftware : UCStartseiteBase
    {
        public UCAngebotsSoftware() : base("Angebote und Anträge erstellen Sie mit der Berechnungssoftware.")
        {
            addButton("Berechnungssoftware starten", "Angebotssoftware");
        }
    }

    public class UCSupport : UCStartseiteBase
    {
        public UCSupport() : base("Bei technischen oder fachlichen Fragen hilft Ihnen unser Support.")
        {
            // Opens the hotline text here; it starts no module, so it gets no Tag.
            UltraButton hotline = addButton("Technischer und fachlicher Support", null);
            // A new info box is built and shown modally on every click.
            hotline.Click += (sender, e) => new HTMLInfoBox("InfoHotlineUndServicePerMail", "Technischer und fachlicher Support", "Technischer und fachlicher Support").ShowDialog();
        }
    }
}
