/*
 * Draws a model of layers and levels inside an UltraPictureBox, keeping all drawing state in one
 * SchichtenmodellDraw instance. Each designer property setter and SetEignung stores its value on
 * that drawer, reruns initVariables with the current Width and Height, and invalidates, so the
 * next OnPaint draws the new layout. On mouse move the control asks the drawer which
 * EnumVorsorgeprodukt lies under the cursor. It then enlarges that level's font, resets the other
 * levels and shows a tooltip, and leaving the control resets all the fonts. Clicking one of four
 * products opens a modal HTMLInfoBox.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Print.Components;
using Common_Print.Components.Schichtenmodell;
using Common_Print.Components.VorsorgeHaus;
using Common_UI.ApplicationFrames;
using Infragistics.Win.UltraWinEditors;

namespace Common_UI.Components.Schichtenmodell
{
   [ToolboxItem(true)]
   public class Schichtenmodell : UltraPictureBox
   {
      /// <summary>
      /// Numeric enum value of the level whose tooltip is currently set, or -1 after the mouse
      /// leaves. It starts at 4, so a first hover over the product with value 4 sets no tooltip
      /// until another level, or a leave, has changed it.
      /// </summary>
      private int aktEbene = 4;
      /// <summary>
      /// Holds the colors, fonts, layout and level elements. Every property below reads and writes
      /// through it.
      /// </summary>
      readonly SchichtenmodellDraw schichtenmodellDraw = new SchichtenmodellDraw();
      /// <summary>
      /// A 100 ms automatic delay, from which WinForms derives the initial, reshow and auto-pop
      /// delays.
      /// </summary>
      private readonly ToolTip tooltip = new ToolTip { AutomaticDelay = 100 };

      [Description("Bestimmt die Farbe der Schichten")]
      [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
      Category("Schichtenmodell")]
      public Color ColorSchichten
      {
         get
         {
            return schichtenmodellDraw.getColorSchichten();
         }
         set
         {
            // Each setter runs in the same order: store the value on the drawer, recompute the
            // layout from the current size, then invalidate. This way the next paint uses a layout
            // computed after the change.
            schichtenmodellDraw.setColorSchichten(value);
            InitVariables();
            NeuZeichnen();
         }
      }

      [Description("Bestimmt die Farbe des Kopfes")]
      [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
      Category("Schichtenmodell")]
      public Color ColorKopf
      {
         get
         {
            return schichtenmodellDraw.getColorKopf();
         }
         set
         {
            schichtenmodellDraw.setColorKopf(value);
            InitVariables();
            NeuZeichnen();
         }
      }

      [Description("Bestimmt die Schrift der Schichten"),
      DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
      Category("Schichtenmodell")]
      public Font FontSchichten
      {
         get
         {
            return schichtenmodellDraw.getFontSchichten();
         }
         set
         {
            schichtenmodellDraw.setFontSchichten(value);
            InitVariables();
            NeuZeichnen();
         }
      }

      [Description("Bestimmt die Schrift der Ebenen"),
      DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
      Category("Schichtenmodell")]
      public Font FontEbenen
      {
         get
         {
            return schichtenmodellDraw.getFontEbenen();
         }
         set
         {
            schichtenmodellDraw.setFontEbenen(value);
            InitVariables();
            NeuZeichnen();
         }
      }

      [Description("Bestimmt die Schrift des Kopfes"),
      DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
      Category("Schichtenmodell")]
      public Font FontKopf
      {
         get
         {
            return schichtenmodellDraw.getFontKopf();
         }
         set
         {
            schichtenmodellDraw.setFontKopf(value);
            InitVariables();
            NeuZeichnen();
         }
      }

      [Description("Bestimmt die Schriftfarbe des Kopfes"),
      DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
      Category("Schichtenmodell")]
      public Color TextColorKopf
      {
         get
         {
            return schichtenmodellDraw.getColorTextKopf();
         }
         set
         {
            schichtenmodellDraw.setColorTextKopf(value);
            InitVariables();
            NeuZeichnen();
         }
      }

      [Description("Bestimmt die Schriftfarbe der Schichten"),
      DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
      Category("Schichtenmodell")]
      public Color TextColorSchichten
      {
         get
         {
            return schichtenmodellDraw.getColorTextSchichten();
         }
         set
         {
            schichtenmodellDraw.setColorTextSchichten(value);
            InitVariables();
            NeuZeichnen();
         }
      }

      [Description("Bestimmt die Schriftfarbe der Ebenen")]
      [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
      Category("Schichtenmodell")]
      public Color TextColorEbenen
      {
         get
         {
            return schichtenmodellDraw.getColorTextEbenen();
         }
         set
         {
            schichtenmodellDraw.setColorTextEbenen(value);
            InitVariables();
            NeuZeichnen();
         }
      }

      [Description("Die Darstellung der Schichtentexte ändern"),
      DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
      Category("Schichtenmodell")]
      public StringFormatFlags SchichtentextAusrichtung
      {
         get
         {
            return schichtenmodellDraw.getDarstellungSchichtenTexte().FormatFlags;
         }
         set
         {
            // Changes the flags on the StringFormat object the drawer returns, rather than passing
            // a new value through a setter.
            schichtenmodellDraw.getDarstellungSchichtenTexte().FormatFlags = value;
            InitVariables();
            NeuZeichnen();
         }
      }

      [Description("Bestimmt die Schrift der Schichten"),
      DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
      Category("Schichtenmodell")]
      public double VerhaeltnisSchichtTextZuBreite
      {
         get
         {
            return schichtenmodellDraw.getBreiteAbstandSchichtText();
         }
         set
         {
            // The ratio is passed to the drawer unchecked. Any range rule lives in
            // setBreiteAbstandSchichtText.
            schichtenmodellDraw.setBreiteAbstandSchichtText(value);
            InitVariables();
            NeuZeichnen();
         }
      }

      [Description("Bestimmt die Anzahl der Ebenen bei Schicht 2"),
      DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
      Category("Schichtenmodell")]
      public bool ZweiteSchichtAufteilen
      {
         get
         {
            return schichtenmodellDraw.getZweiteSchichtAufteilen();
         }
         set
         {
            schichtenmodellDraw.setZweiteSchichtAufteilen(value);
            InitVariables();
            NeuZeichnen();
         }
      }

      /// <summary>
      /// Stellt die Eignung im Schichtenmodell dar.
      /// </summary>
      /// <param name="eignung"> die aktuelle Eignung </param>
      /// <param name="vorsorgeprodukt"> das aktuelle Vorsorgeprodukt </param>
      public void SetEignung(Eignung eignung, EnumVorsorgeprodukt vorsorgeprodukt)
      {
         schichtenmodellDraw.setEignung(eignung, vorsorgeprodukt);
         InitVariables();
         NeuZeichnen();
      }

      /// <summary>
      /// Ändert den Text zur Gesetzlichen Rente ab.
      /// </summary>
      /// <param name="pflichtversorgung"> Anzeige einer Folsteherrente </param>
      public void SetGesetzlicheRenteText(Pflichtversorgung? pflichtversorgung)
      {
         // Unlike the other setters, this one neither recomputes the layout nor invalidates. The
         // new text appears at the next paint, which a mouse move, mouse leave or resize triggers.
         schichtenmodellDraw.setGesetzlicheRenteText(pflichtversorgung);

      }

      private void NeuZeichnen()
      {
         Invalidate();
      }

      private void InitVariables()
      {
         // Layout depends on the control's current pixel size, so this call must follow any size
         // change.
         schichtenmodellDraw.initVariables(Width, Height);
      }

      private void Draw(Graphics g)
      {
         schichtenmodellDraw.draw(g);
      }

      private static void OpenInfoBox(string identifier, string label, string windowLabel)
      {
         var infoBox = new HTMLInfoBox(identifier, label, windowLabel);
         // Modal: control returns to the click handler only after the box is closed.
         infoBox.ShowDialog();
      }

      protected override void OnMouseMove(MouseEventArgs e)
      {
         // Hit-tests the drawer's layout at the cursor. Null or 0 both mean no selectable level.
         EnumVorsorgeprodukt? currentVorsorgeProdukt = schichtenmodellDraw.getCurrentVorsorgeProdukt(e.X, e.Y);
         if (currentVorsorgeProdukt == null || currentVorsorgeProdukt == 0)
         {
            Cursor = Cursors.Default;

         }
         else
         {
            Cursor = Cursors.Hand;
            // The enum's numeric value is used directly as an index into getEbenen(), so the level
            // array order must match the enum values.
            ControlToolTip(currentVorsorgeProdukt.Value, schichtenmodellDraw.getEbenen()[(int)currentVorsorgeProdukt].getText());
            Element detailEbene = schichtenmodellDraw.getEbenen()[(int)currentVorsorgeProdukt];
            // Enlarges only while the font is still at the base size, so staying on a level grows
            // it once and does not compound. For example, 10 pt becomes 13 pt and stays 13 pt on
            // later moves.
            if (detailEbene.getFont().Size == FontEbenen.Size)
               detailEbene.setFont(new Font(detailEbene.getFont().FontFamily, detailEbene.getFont().Size* 1.3f,
                                            detailEbene.getFont().Style, detailEbene.getFont().Unit));
         }
         //Alle restlichen Ebenen wieder mit der Standartschrift
         for (int i = 0; i < schichtenmodellDraw.getEbenen().Length; i++)
         {
            Element tempEbene = schichtenmodellDraw.getEbenen()[i];
            // Skips the hovered level and resets every other level to the FontEbenen size. The
            // braces below form a plain block, not the body of this if.
            if (currentVorsorgeProdukt != null && (currentVorsorgeProdukt != 0 && i == (int)currentVorsorgeProdukt)) continue;
            {
               tempEbene.setFont(new Font(tempEbene.getFont().FontFamily, FontEbenen.Size, tempEbene.getFont().Style, tempEbene.getFont().Unit));

            }
         }
         base.OnMouseMove(e);
         // Invalidates on every move so font changes are redrawn right away.
         Invalidate();
      }

      protected override void OnMouseLeave(EventArgs e)
      {
         // Resetting aktEbene to -1 makes a re-entry over the same level set its tooltip again.
         tooltip.RemoveAll();
         aktEbene = -1;
         foreach (Element ebene in schichtenmodellDraw.getEbenen())
         {
            // This Font overload uses points as the unit, whereas OnMouseMove keeps each font's
            // existing unit.
            ebene.setFont(new Font(ebene.getFont().FontFamily, FontEbenen.Size, ebene.getFont().Style));

         }
         base.OnMouseLeave(e);
         Invalidate();
      }

      protected override void OnMouseClick(MouseEventArgs e)
      {
         EnumVorsorgeprodukt? currentVorsorgeProdukt = schichtenmodellDraw.getCurrentVorsorgeProdukt(e.X, e.Y);
         // A null result also passes this check because lifted comparison makes null != 0 true.
         // The switch then matches no case, as it does for any product other than the four listed.
         if (currentVorsorgeProdukt != 0)
         {
            switch (currentVorsorgeProdukt)
            {
               case EnumVorsorgeprodukt.AnlagewuenscheBasisrente:
                  OpenInfoBox("InfoAnlagewuenscheBasisrente", "Basisrente", "Info");
                  break;
               case EnumVorsorgeprodukt.AnlagewuenscheBetrieblicheAltersversorgung:
                  OpenInfoBox("InfoAnlagewuenscheBetrieblicheAltersversorgung", "Betriebliche Altersversorgung", "Info");
                  break;
               case EnumVorsorgeprodukt.AnlagewuenschePrivateVorsorge:
                  OpenInfoBox("InfoAnlagewuenschePrivateVersorgung", "Private Vorsorge", "Info");
                  break;
               case EnumVorsorgeprodukt.AnlagewuenscheRiester:
                  OpenInfoBox("InfoAnlagewuenscheRiester", "Riester Rente", "Info");
                  break;
            }
         }
         base.OnMouseClick(e);
      }

      private void ControlToolTip(EnumVorsorgeprodukt e, string text)
      {
         // When the cursor stays over the same level, the tooltip is not rebuilt on every move.
         if (aktEbene != (int)e)
         {
            // Builds text such as "<level text>: <Eignung text>", followed by a new line and the
            // click hint.
            string detailEbeneString = text + ": " +
                                         EnumTextPairProvider.getEnumTextPair(schichtenmodellDraw.getEbenen()[(int)e].getEignung()).getText() +
                                         Environment.NewLine + "Für weitere Informationen bitte hier klicken.";
            if (e == 0)
               aktEbene = -1;
            tooltip.SetToolTip(this, detailEbeneString);
            tooltip.Active = true;
            aktEbene = (int)e;
         }
      }

      protected override void OnCreateControl()
      {
         base.OnCreateControl();
         // Computes the layout for the size the control has when it is created, before any resize
         // or property change has done so.
         schichtenmodellDraw.initVariables(Width, Height);
      }

      protected override void OnSizeChanged(EventArgs e)
      {
         base.OnSizeChanged(e);
         // A resize recomputes the layout with the new size and then redraws.
         schichtenmodellDraw.initVariables(Width, Height);
         NeuZeichnen();
      }

      protected override void OnPaint(PaintEventArgs pe)
      {
         // The model is drawn first, and base.OnPaint then runs on the same Graphics.
         Draw(pe.Graphics);
         base.OnPaint(pe);
      }
   }
}
