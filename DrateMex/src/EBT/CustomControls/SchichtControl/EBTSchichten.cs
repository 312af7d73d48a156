/*
 * Hosts an EBTSchichtenDraw in a PictureBox: each setter hands its value to the drawer and
 * invalidates, so the next paint redraws the layers across the client area.
 */
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;
using DrateMex.EBT.Controls;
using EvnoTo.EBT.Model.SzenarioDaten;

namespace DrateMex.EBT.CustomControls.SchichtControl
{
    /// <summary>Shows the product layers of EBTSchichtenDraw on the EBT screens.</summary>
    public class EBTSchichten : PictureBox
    {
        private readonly EBTSchichtenDraw draw = new EBTSchichtenDraw();

        public EBTSchichten(IContainer container)
        {
            container?.Add(this);
            // Draw clears to white before painting, so double buffering keeps each repaint from
            // flickering.
            DoubleBuffered = true;
        }

        public void SetType(EBTSchichtenDraw.Type type)
        {
            draw.SetType(type);
            Invalidate();
        }

        public void SetEignung(IDictionary<EBTProdukt, Eignung> eignung)
        {
            draw.SetEignung(eignung);
            Invalidate();
        }

        protected override void OnPaint(PaintEventArgs pe)
        {
            draw.Draw(pe.Graphics, ClientRectangle);
        }
    }
}
