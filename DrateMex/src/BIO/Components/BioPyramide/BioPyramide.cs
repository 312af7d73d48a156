/*
 * Picture-box control that shows a risk pyramid drawn by a BioPyramideDraw helper. Each designer
 * property and SetAmpel forwards its value to the helper, recomputes the layout from the current
 * width and height through InitVariables and invalidates the control, so OnPaint later redraws
 * through the helper's Draw. In Berechnung mode mouse moves hit-test the pointer to a risk
 * category and report changes of the hovered category to the helper, and a click opens the modal
 * detail dialog for the category under the pointer. Outside that mode, traffic-light states can be
 * set with SetAmpel.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.ComponentModel;
using EvnoTo.BIO.Types.Enum;
using DrateMex.BIO.ApplicationFrames.BiometrischeRisiken;
using Infragistics.Win.UltraWinEditors;


namespace DrateMex.BIO.Components.BioPyramide
{
    [ToolboxItem(true)]
    internal class BioPyramide : UltraPictureBox
    {
        #region Variablen

        /// <summary>
        /// The helper holds the mode, colours, font and traffic-light states set through this
        /// control; the control itself keeps only the last hovered category.
        /// </summary>
        private readonly BioPyramideDraw bioPyramideDraw = new BioPyramideDraw();

        /// <summary>
        /// Category under the pointer at the last mouse move, or null; compared on each move so
        /// ChangeSelectedElement is called only when the hovered category changes.
        /// </summary>
        EnumRisikoKategorie? previousKategorie;

        #endregion

        #region Eigenschaften

        /// <summary>
        /// Bestimmt den Modus der Biometrischen Pyramide.
        /// Berechnung/Praesentation
        /// </summary>
        [Category("BioPyramide")]
        [Description("Modus der BioPyramide setzen")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public Modus Modus
        {
            get { return this.bioPyramideDraw.getModus(); }
            set
            {
                // Every setter follows the same order: update the helper, recompute the layout
                // from the current size, then invalidate. The mode also decides whether mouse
                // moves, clicks or SetAmpel take effect.
                this.bioPyramideDraw.setModus(value);
                this.InitVariables();
                this.NeuZeichnen();
            }
        }

        /// <summary>
        /// Bestimmt die Farbe Grün.
        /// </summary>
        [Category("BioPyramide")]
        [Description("Bestimmt die Farbe Gruen")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public Color ColorGruen
        {
            set
            {
                this.bioPyramideDraw.setColorGruen(value);
                this.InitVariables();
                this.NeuZeichnen();
            }
            get { return this.bioPyramideDraw.getColorGruen(); }
        }
      
        /// <summary>
        /// Bestimmt die Farbe Gelb.
        /// </summary>
        [Category("BioPyramide")]
        [Description("Bestimmt die Farbe Gelb")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public Color ColorGelb
        {
            set
            {
                this.bioPyramideDraw.setColorGelb(value);
                this.InitVariables();
                this.NeuZeichnen();
            }
            get { return this.bioPyramideDraw.getColorGelb(); }
        }

        /// <summary>
        /// Bestimmt die Farbe Rot.
        /// </summary>
        [Category("BioPyramide")]
        [Description("Bestimmt die Farbe Rot")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public Color ColorRot
        {
            set
            {
                this.bioPyramideDraw.setColorRot(value);
                this.InitVariables();
                this.NeuZeichnen();
            }
            get { return this.bioPyramideDraw.getColorRot(); }
        }

        /// <summary>
        /// Bestimmt die Farbe des markierten Elements
        /// </summary>
        [Category("BioPyramide")]
        [Description("Bestimmt die Farbe des markierten Elements")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public Color ColorMarkiert
        {
            set
            {
                this.bioPyramideDraw.setColorMarkiert(value);
                this.InitVariables();
                this.NeuZeichnen();
            }
            get { return this.bioPyramideDraw.getColorMarkiert(); }
        }

        /// <summary>
        /// Bestimmt die Farbe Grau.
        /// </summary>
        [Category("BioPyramide")]
        [Description("Bestimmt die Farbe Grau")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public Color ColorGrau
        {
            set
            {
                this.bioPyramideDraw.setColorGrau(value);
                this.InitVariables();
                this.NeuZeichnen();
            }
            get { return this.bioPyramideDraw.getColorGrau(); }
        }
        
        /// <summary>
        /// Bestimmt die Farbe der Text.
        /// </summary>
        [Category("BioPyramide")]
        [Description("Bestimmt die Farbe der Texte")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public Color ColorTexte
        {
            set
            {
                this.bioPyramideDraw.setColorTexte(value);
                this.InitVariables();
                this.NeuZeichnen();
            }
            get { return this.bioPyramideDraw.getColorTexte(); }
        }     

        /// <summary>
        /// Bestimmt die Schrift für die Elemente (Risiken)
        /// </summary>
        [Category("BioPyramide")]
        [Description("Bestimmt die Schrift der Elemente")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public Font FontSchichten
        {
            set
            {
                // The property is named FontSchichten but sets and reads the helper's element
                // font.
                this.bioPyramideDraw.setFontElemente(value);
                this.InitVariables();
                this.NeuZeichnen();
            }
            get { return this.bioPyramideDraw.getFontElemente(); }
        }
        #endregion

        #region Methoden

        public void SetAmpel(Enum e, Ampel ampel)
        {
            // In Berechnung mode the call does nothing, so traffic lights can only be changed in
            // the other modes.
            if (this.bioPyramideDraw.getModus() != Modus.Berechnung)
            {
                this.bioPyramideDraw.SetAmpel(e, ampel);
                this.InitVariables();
                this.NeuZeichnen();
            }
        }

        #endregion
             
        public Image GetPyramideAsImage()
        {
            return this.bioPyramideDraw.GetPyramideAsImage();
        }

        #region private Methoden

        private void NeuZeichnen()
        {
            // Invalidate only queues a repaint; the drawing itself happens in OnPaint.
            this.Invalidate();
        }

        private void InitVariables()
        {
            // Passes the control's current size, so the layout follows every change of size, mode,
            // colours, font or traffic lights.
            this.bioPyramideDraw.InitVariables(this.Width, this.Height);
        }

        private void Draw(PaintEventArgs pe)
        {          
            this.bioPyramideDraw.Draw(pe.Graphics);
        }

        #endregion

        #region ControlEvents

        #region OnMouse...
        protected override void OnMouseMove(MouseEventArgs e)
        {
            if (this.bioPyramideDraw.getModus() == Modus.Berechnung)
            {
                // Hit-tests the pointer position; a null result is passed on as no category.
                EnumRisikoKategorie? kategorie = this.bioPyramideDraw.GetCurrentKategorie(e.X, e.Y);
                
                if (kategorie != previousKategorie)
                {
                    // The previous category goes to the helper as its int value, or -1 when there
                    // was none; moving from an empty area onto a category passes that category and
                    // -1.
                    this.bioPyramideDraw.ChangeSelectedElement(kategorie, previousKategorie == null ? -1 : (int)previousKategorie);      

                    previousKategorie = kategorie;
                }
                // Layout is recomputed and the control invalidated on every move in Berechnung
                // mode, even when the category did not change.
                this.InitVariables();
                this.NeuZeichnen();
            }
        }

        /// <summary>
        /// Empty override without the base call, so MouseLeave subscribers are not notified and
        /// previousKategorie keeps the last hovered category after the pointer leaves.
        /// </summary>
        protected override void OnMouseLeave(EventArgs e)
        {
        }
        
        protected override void OnClick(EventArgs e)
        {
            // The base call runs first, so Click subscribers are notified before any dialog opens.
            base.OnClick(e);
            if (this.bioPyramideDraw.getModus() == Modus.Berechnung)
            {
                // A mouse click carries MouseEventArgs, whose position is hit-tested again here
                // instead of using previousKategorie.
                MouseEventArgs ev = (MouseEventArgs)e;
                EnumRisikoKategorie? kategorie = this.bioPyramideDraw.GetCurrentKategorie(ev.X, ev.Y);

                if (kategorie != null)
                {
                    // Each category opens its own modal dialog and blocks until it is closed; RLS
                    // opens Todesfall, and any other value opens nothing.
                    switch ((EnumRisikoKategorie)kategorie)
                    {
                        case EnumRisikoKategorie.BERUFSUNFAEHIGKEIT:
                            new Berufserwerbsunfaehigkeit(true, true).ShowDialog();
                            break;
                        case EnumRisikoKategorie.KRANKENTAGEGELD:
                            new Krankentagegeld().ShowDialog();
                            break;
                        case EnumRisikoKategorie.PFLEGEFALL:
                            new Pflegefalls().ShowDialog();
                            break;
                        case EnumRisikoKategorie.SCHWEREKRANKHEITEN:
                            new SchwereKrankheiten().ShowDialog();
                            break;
                        case EnumRisikoKategorie.UNFALL:
                            new Unfall().ShowDialog();
                            break;
                        case EnumRisikoKategorie.VERLUSTVONGRUNDFAEHIGKEITEN:
                            new Grundfaehigkeit().ShowDialog();
                            break;
                        case EnumRisikoKategorie.RLS:
                            new Todesfall().ShowDialog();
                            break;
                        default:
                            break;
                    }
                   
                }
            }

        }

        protected override void OnCreateControl()
        {
            base.OnCreateControl();
            // Prepares the layout once the control is created, so the first paint draws with the
            // current size.
            this.InitVariables();
        }

        protected override void OnSizeChanged(EventArgs e)
        {
            base.OnSizeChanged(e);
            // A resize recomputes the layout for the new width and height and schedules a repaint.
            this.InitVariables();
            this.NeuZeichnen();
        }

        protected override void OnPaint(PaintEventArgs pe)
        {
            // The picture box paints first; the pyramid is then drawn on top with the same
            // Graphics.
            base.OnPaint(pe);
            this.Draw(pe);
        }

        #endregion
        #endregion
    }
}
