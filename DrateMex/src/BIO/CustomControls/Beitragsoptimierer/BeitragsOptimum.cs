/*
 * Lays out one BOpt child per BeitragLeistungData entry side by side and keeps their contributions
 * summing to a shared total. Beitraege must be filled before InitializeBeitragsControl, which
 * builds the children once, wires their events and sizes them. When a child's value moves,
 * VerteileWerte spreads the opposite difference over the other unlocked children, clamping each to
 * its bounds and handing leftovers on to the rest. SetWertZuVerteilen and the Umsetzung toggle
 * recompute the total, re-run InitializeBeitragsControl and then VerteileWerte. The updating flag
 * is shared so that redistribution is skipped while children are reconfigured.
 */
#region Using

using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using EvnoTo.BIO;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;

#endregion

namespace DrateMex.BIO.CustomControls.Beitragsoptimierer
{
    public class BeitragsOptimum : UIBasisControl
    {
        public BeitragsOptimum()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Only stores the value; the children are not updated until InitializeBeitragsControl
        /// runs, and that method overwrites it.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [Category("Beitragsoptimierung")]
        public decimal MinValue
        {
            get { return minValue; }
            set { minValue = value; }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [Category("Beitragsoptimierung")]
        public decimal MaxValue
        {
            get { return maxValue; }
            set { maxValue = value; }
        }

        /// <summary>
        /// Must hold at least one entry before InitializeBeitragsControl is called.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public List<BeitragLeistungData> Beitraege
        {
            get { return beitraege; }
            set { beitraege = value; }
        }

        /// <summary>
        /// Returns the live child list, not a copy.
        /// </summary>
        public List<BOpt> BeitragsOptimimControls
        {
            get { return beitragOpts; }
        }

        internal void InitializeBeitragsControl(decimal minValue, decimal maxValue, bool showLuecke)
        {
            // Any VerteileWerte call reached while the children are being reconfigured returns at
            // once.
            updating = true;
            this.showLuecke = showLuecke;

            // Puts the gap labels on the Beitrag and Rente rows first; they are moved to their
            // final rows once the children exist.
            if (showLuecke)
            {
                lblLueckeVorU.Top = lblBeitrag.Top;
                lblLueckeNachU.Top = lblRente.Top;
                lblLueckeNachU.Visible = true;
                lblLueckeVorU.Visible = true;
            }
            
            this.minValue = minValue;
            this.maxValue = maxValue;

            // With zero entries the integer modulo throws DivideByZeroException. For example, a
            // width of 899 and 4 entries gives restBreite 3 and boWidth 224, so children start at
            // 0, 224, 448 and 672 and the last 3 pixels stay empty.
            var anzBeitraege = Beitraege.Count;
            var restBreite = pnlContent.Width % anzBeitraege;
            var boWidth = (pnlContent.Width - restBreite) / anzBeitraege;
            var left = 0;

            SuspendLayout();
            // Children are built only on the first call. Later calls reuse them, so their count
            // stays at the Beitraege length seen then.
            if (beitragOpts.Count == 0)
            {
                foreach (var beit in Beitraege)
                {
                    var b = new BOpt();
                    b.InitializeRange(minValue, maxValue, showLuecke);
                    b.SetBeitrag(beit);
                    beitragOpts.Add(b);
                    pnlContent.ClientArea.Controls.Add(b);
                    b.ValueChangedEvent += b_ValueChangedEvent;
                    b.StopMovingEvent += bo_StopMovingEvent;
                    b.UmsetzungChangedEvent += bo_UmsetzungChangedEvent;
                }
            }

            foreach (var curBOpt in beitragOpts)
            {
                curBOpt.InitializeRange(minValue, maxValue, showLuecke);
                curBOpt.MaxZuVerteilen = maxValue;
                curBOpt.Width = boWidth;
                curBOpt.Height = Height;
                curBOpt.Left = left;
                curBOpt.Top = 0;
                curBOpt.Tag = "Ignore";

                // Applies an earlier hideLock call to children that did not exist when it was
                // made.
                if (hideLockTemp)
                    curBOpt.hideLock();

                left = left + boWidth;
            }

            if (showLuecke && beitragOpts.Count > 0)
            {
                // x is the top of the child's bottom panel, so adding each text box's Top lines
                // the row labels up with the first child's fields.
                var x = beitragOpts[0].Height - beitragOpts[0].pnlBottom.Height;
                lblBeitrag.Top = x + beitragOpts[0].txtBeitrag.Top;
                lblRente.Top = x + beitragOpts[0].txtRente.Top;
                lblLueckeVorU.Top = x + beitragOpts[0].txtLueckeVorUmsetzung.Top;
                lblLueckeNachU.Top = x + beitragOpts[0].txtLueckeNachUmsetzung.Top;
            }
           
            ResumeLayout(false);
            updating = false;
        }

        /// <summary>
        /// Clamps the requested total to what the Umsetzung entries can reach. A locked entry adds
        /// its current amount to the lower bound; an unlocked one adds MinValue. Both add MaxValue
        /// to the upper bound. Entries without Umsetzung only count toward the current sum.
        /// </summary>
        public void SetWertZuVerteilen(decimal betrag)
        {
            decimal minBetrag = 0;
            decimal maxBetrag = 0;
            decimal aktBetrag = 0;

            foreach (var b in Beitraege)
            {
                if (b.Umsetzung)
                {
                    if (b.Locked)
                    {
                        minBetrag += b.AktuellerBeitrag;
                        maxBetrag += b.MaxValue;
                    }
                    else
                    {
                        minBetrag += b.MinValue;
                        maxBetrag += b.MaxValue;
                    }
                }
                aktBetrag += b.AktuellerBeitrag;
            }

            // For example, one locked entry at 100 (MaxValue 300) and one unlocked entry (MinValue
            // 50, MaxValue 200) give bounds of 150 and 500, so a request of 600 becomes 500.
            if (betrag < minBetrag)
                betrag = minBetrag;

            if (betrag > maxBetrag)
                betrag = maxBetrag;
            
            var betragDelta = betrag - aktBetrag;
           
            // Sets maxValue to the new total, which VerteileWerte then uses as its cap. updating
            // is false again afterwards, so the call below is not blocked.
            InitializeBeitragsControl(0, betrag, showLuecke);
            if (betragDelta != 0)
            {
                // A null sender spreads the delta equally over all unlocked children.
                VerteileWerte(null, betragDelta);
                OnValuesChanged(null, Beitraege);
            }
        }

        /// <summary>
        /// Sums the Umsetzung entries into two bounds, then either resets the sender to its minimum
        /// and takes that amount from the others, or releases the sender's amount to the others.
        /// Either way maxValue is adjusted before redistribution.
        /// </summary>
        private void bo_UmsetzungChangedEvent(BOpt sender)
        {
            decimal currentMinBetrag = 0;
            decimal currentMaxBetrag = 0;

            foreach (var b in Beitraege)
            {
                if (b.Umsetzung)
                {
                    if (b.Locked)
                    {
                        currentMinBetrag += b.AktuellerBeitrag;
                        currentMaxBetrag += b.AktuellerBeitrag;
                    }
                    else
                    {
                        currentMinBetrag += b.MaxValue;
                        currentMaxBetrag += b.MinValue;
                    }
                }
            }


            decimal zuVerteilen;
            if (sender.BeitragLeistungData.Umsetzung)
            {
                sender.BeitragLeistungData.AktuellerBeitrag = sender.BeitragLeistungData.MinValue;
                // The negative amount means the other children give up what the sender now holds.
                zuVerteilen = sender.BeitragLeistungData.AktuellerBeitrag * -1;

                if (maxValue < currentMaxBetrag)
                {
                    maxValue = currentMaxBetrag;
                    InitializeBeitragsControl(0, maxValue, showLuecke);
                }
            }
            else
            {
                // The sender's whole current amount goes back to the others before its values are
                // zeroed.
                zuVerteilen = sender.BeitragLeistungData.AktuellerBeitrag;
                sender.BeitragLeistungData.AktuellerBeitrag = 0;
                sender.BeitragLeistungData.AktuelleLeistung = 0;

                if (maxValue > currentMinBetrag)
                {
                    maxValue = currentMinBetrag;

                    // Keeps the cap from going negative.
                    if (maxValue < 0)
                        maxValue = 0;

                    InitializeBeitragsControl(0, maxValue, showLuecke);
                }
            }

            VerteileWerte(sender, zuVerteilen);
            sender.Refresh();
            OnValuesChanged(this, Beitraege);
        }

        /// <summary>
        /// Reports the values only when dragging stops; plain value changes redistribute without
        /// raising ValuesChangedEvent.
        /// </summary>
        void bo_StopMovingEvent(BOpt sender)
        {
            OnValuesChanged(this, Beitraege);
        }

        /// <summary>
        /// Distributes zuVerteilenGesamt over the unlocked children other than sender, retrying
        /// with the leftover whenever a child hits a bound. The updating flag makes nested calls
        /// return immediately.
        /// </summary>
        private void VerteileWerte(BOpt sender, decimal zuVerteilenGesamt)
        {
            if (updating)
                return;

            updating = true;
            lock (lockObject)
            {
                var anzBo = 0;
                var maxZuVerteilen = maxValue;
                var nochZuVerteilen = new List<BOpt>();
                // Herausfinden wo Lock gesetzt ist
                if (sender != null)
                {
                    foreach (var curBo in beitragOpts)
                    {
                        // A child already at its bound in the direction of the change cannot take
                        // any more, so it is excluded like a locked one.
                        var isMin = zuVerteilenGesamt < 0 && curBo.BeitragLeistungData.AktuellerBeitrag == curBo.BeitragLeistungData.MinValue;
                        var isMax = zuVerteilenGesamt > 0 && curBo.BeitragLeistungData.AktuellerBeitrag == curBo.BeitragLeistungData.MaxValue;
                        if (!curBo.BeitragLeistungData.Locked && !isMin && !isMax && curBo != sender)
                        {
                            if ((zuVerteilenGesamt < 0 && curBo.BeitragLeistungData.AktuellerBeitrag <= maxValue) ||
                               (zuVerteilenGesamt > 0 && curBo.BeitragLeistungData.AktuellerBeitrag >= 0))
                            {
                                anzBo++;
                                nochZuVerteilen.Add(curBo);
                            }
                        }

                        if (curBo.BeitragLeistungData.Locked || isMin || isMax)
                        {
                            // Amounts held by children that cannot move are taken out of the room
                            // left for the rest.
                            maxZuVerteilen = maxZuVerteilen - curBo.BeitragLeistungData.AktuellerBeitrag;
                        }
                    }

                    // Each child's MaxZuVerteilen is the smaller of its own MaxValue and the
                    // remaining room.
                    foreach (var curBo in beitragOpts)
                    {
                        if (curBo.BeitragLeistungData.MaxValue < maxZuVerteilen)
                            curBo.MaxZuVerteilen = curBo.BeitragLeistungData.MaxValue;
                        else
                            curBo.MaxZuVerteilen = maxZuVerteilen;
                    }
                }
                else
                {
                    // With no sender, every unlocked child takes part, no bound check is made here
                    // and the cap stays at maxValue.
                    foreach (var curBo in beitragOpts)
                    {
                        if (!curBo.BeitragLeistungData.Locked)
                        {
                            anzBo++;
                            nochZuVerteilen.Add(curBo);
                        }
                    }
                }

                if (anzBo >= 1)
                {
                    var weiter = true;
                    // Equal share, for example 90 over 3 children gives 30 each.
                    var zuVerteilenAnteil = zuVerteilenGesamt/anzBo;
                    decimal zuDoppeltChange = 0;

                    // Versuche solange zu verteilen bis alle "genutzt" werden
                    while (weiter)
                    {
                        var anzBoDurchs = 0;
                        var nochZuVerteilenTMP = new List<BOpt>();
                        foreach (var curBo in nochZuVerteilen)
                        {
                            anzBoDurchs++;
                            // A child takes the full share only if the result stays within the
                            // room, its MaxValue and its MinValue, and above zero. Otherwise it is
                            // clamped and the remainder is pushed to the children after it.
                            if (curBo != sender && !curBo.BeitragLeistungData.Locked)
                            {
                                // Falls innerhalb der Grenzen
                                if (curBo.BeitragLeistungData.AktuellerBeitrag + zuVerteilenAnteil <= maxZuVerteilen &&
                                    curBo.BeitragLeistungData.AktuellerBeitrag + zuVerteilenAnteil <= curBo.BeitragLeistungData.MaxValue &&
                                    curBo.BeitragLeistungData.AktuellerBeitrag + zuVerteilenAnteil >= curBo.BeitragLeistungData.MinValue &&
                                    curBo.BeitragLeistungData.AktuellerBeitrag + zuVerteilenAnteil > 0)
                                {
                                    curBo.SetValue(curBo.BeitragLeistungData.AktuellerBeitrag + zuVerteilenAnteil,false);
                                    zuDoppeltChange = zuDoppeltChange + zuVerteilenAnteil;
                                }
                                else
                                {
                                    if (zuVerteilenAnteil > 0)
                                    {
                                        // For example, with a share of 30, a current amount of 180
                                        // and a cap of 200, the child is set to 200. zuVerteilen
                                        // is then 10, zuDoppeltChange grows by 20, and with 2
                                        // children still to come each later share rises by 5.
                                        var max = maxZuVerteilen < curBo.BeitragLeistungData.MaxValue ? maxZuVerteilen : curBo.BeitragLeistungData.MaxValue;
                                        var zuVerteilen = zuVerteilenAnteil + curBo.BeitragLeistungData.AktuellerBeitrag - max;
                                        zuDoppeltChange += zuVerteilenAnteil - zuVerteilen;
                                        curBo.SetValue(max, false);
                                        nochZuVerteilenTMP.Add(curBo);
                                        if ((anzBo - anzBoDurchs) > 0)
                                        {
                                            zuVerteilenAnteil += (zuVerteilen / (anzBo - anzBoDurchs));
                                        }
                                        anzBo--;
                                    }
                                    else
                                    {
                                        // The floor is MinValue, but never below zero.
                                        var min = curBo.BeitragLeistungData.MinValue > 0 ? curBo.BeitragLeistungData.MinValue : 0;
                                        var zuVerteilen = zuVerteilenAnteil + (curBo.BeitragLeistungData.AktuellerBeitrag - min);
                                        zuDoppeltChange += zuVerteilenAnteil - zuVerteilen;
                                        curBo.SetValue(min, false);
                                        nochZuVerteilenTMP.Add(curBo);

                                        if ((anzBo - anzBoDurchs) > 0)
                                        {
                                            zuVerteilenAnteil += (zuVerteilen / (anzBo - anzBoDurchs));
                                        }
                                        anzBo--;                                        
                                    }
                                }
                            }
                        }

                        // Hört auf wenn keine anderen zum verteilen übrig bleiben
                        // Hört auf wenn der Wert "perfekt" verteilt ist.
                        if (nochZuVerteilen.Count == 0 || Math.Abs(zuDoppeltChange - zuVerteilenGesamt) < 0.001m)
                        {
                            //Abfangen muss da Rundungsabweichungen passieren bzw. die Kalkulation teilweise den Wert nach einem Refresh anders berechnet
                            weiter = false;
                        }
                        else
                        {
                            // Alle die in TMP sind, müssen raus genommen werden
                            foreach (var boTmp in nochZuVerteilenTMP)
                                nochZuVerteilen.Remove(boTmp);

                            // Errechnen wie viel noch verteilt werden muss
                            if (nochZuVerteilen.Count > 0)
                                zuVerteilenAnteil = (zuVerteilenGesamt - zuDoppeltChange) / nochZuVerteilen.Count;
                        }
                    }
                }

                // Überprüfen ob Umsetzung passt wenn Änderung
                decimal currentSumme = 0;
                // Sum of all children after distribution, used to settle rounding against the cap.
                foreach (var bo in beitragOpts)
                    currentSumme += bo.BeitragLeistungData.AktuellerBeitrag;

                // Only a sender with Umsetzung absorbs the gap. If the sum is 1000.5 against a
                // MaxValue of 1000, the sender drops by 0.5. A shortfall is added only if it is at
                // least 0.01.
                if (sender != null && sender.BeitragLeistungData.Umsetzung)
                {
                    // Wenn Summe grösser als maximaler Wert, dann umverteilen
                    if (currentSumme > MaxValue)
                    {
                        var differenz = currentSumme - MaxValue;
                        sender.SetValue((sender.BeitragLeistungData.AktuellerBeitrag - differenz), false);
                    }
                    else if (currentSumme < MaxValue)
                    {
                        // Wenn weniger als maximaler Wert, dann umverteilen (Rest der Rundung sollte auf Umsetzung geschlagen werden)
                        var differenz = MaxValue - currentSumme;
                        if (differenz >= 0.01m)
                            sender.SetValue((sender.BeitragLeistungData.AktuellerBeitrag + differenz), false);
                    }
                }
            }
            // Re-enables redistribution for the next value change.
            updating = false;
        }

        public delegate void ValuesChangedEventHandler(object sender, IList<BeitragLeistungData> beitraege);

        public event ValuesChangedEventHandler ValuesChangedEvent;

        /// <summary>
        /// The opposite of the child's change goes to the others, so raising a child from 100 to
        /// 150 distributes -50.
        /// </summary>
        private void b_ValueChangedEvent(BOpt sender, decimal oldValue, decimal newValue)
        {
            var zuVerteilenGesamt = oldValue - newValue;

            VerteileWerte(sender, zuVerteilenGesamt);
        }

        /// <summary>
        /// Does nothing when no handler is attached.
        /// </summary>
        protected virtual void OnValuesChanged(object sender, IList<BeitragLeistungData> beitraege1)
        {
            if (ValuesChangedEvent != null)
                ValuesChangedEvent(sender, beitraege1);
        }

        /// <summary>
        /// The flag also hides the lock on children created later by InitializeBeitragsControl.
        /// </summary>
        internal void hideLock()
        {
            hideLockTemp = true;
            foreach (var bo in beitragOpts)
                bo.hideLock();
        }

        /// <summary>
        /// Redraws this control and has each child refresh its text boxes.
        /// </summary>
        internal void RefreshUI()
        {
            Invalidate();
            foreach (var bo in beitragOpts)
                bo.SetTextBoxes();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
                components.Dispose();
            base.Dispose(disposing);
        }

        /// <summary>
        /// A 167-pixel panel docked left holds the row labels, and pnlContent fills the rest with
        /// the children. Both gap labels start hidden until showLuecke is requested.
        /// </summary>
        private void InitializeComponent()
        {
            panel1 = new UltraPanel();
            lblLueckeNachU = new UltraLabel();
            lblLueckeVorU = new UltraLabel();
            lblRente = new UltraLabel();
            lblBeitrag = new UltraLabel();
            pnlContent = new UltraPanel();
            panel1.SuspendLayout();
            SuspendLayout();
            // 
            // panel1
            // 
            panel1.BackColor = Color.Transparent;
            panel1.ClientArea.Controls.Add(lblLueckeNachU);
            panel1.ClientArea.Controls.Add(lblLueckeVorU);
            panel1.ClientArea.Controls.Add(lblRente);
            panel1.ClientArea.Controls.Add(lblBeitrag);
            panel1.Dock = DockStyle.Left;
            panel1.Location = new Point(0, 0);
            panel1.Name = "panel1";
            panel1.Size = new Size(167, 419);
            panel1.TabIndex = 0;
            panel1.Tag = "ignore";
            // 
            // lblLueckeNachU
            // 
            lblLueckeNachU.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            lblLueckeNachU.Font = new Font("Microsoft Sans Serif", 8.25f);
            lblLueckeNachU.Location = new Point(6, 228);
            lblLueckeNachU.Name = "lblLueckeNachU";
            lblLueckeNachU.Size = new Size(158, 20);
            lblLueckeNachU.TabIndex = 3;
            lblLueckeNachU.Tag = "ignore";
            lblLueckeNachU.Text = "Lücke nach Umsetzung:";
            lblLueckeNachU.Visible = false;
            // 
            // lblLueckeVorU
            // 
            lblLueckeVorU.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            lblLueckeVorU.Font = new Font("Microsoft Sans Serif", 8.25f);
            lblLueckeVorU.Location = new Point(3, 199);
            lblLueckeVorU.Name = "lblLueckeVorU";
            lblLueckeVorU.Size = new Size(161, 20);
            lblLueckeVorU.TabIndex = 2;
            lblLueckeVorU.Tag = "ignore";
            lblLueckeVorU.Text = "Lücke vor Umsetzung:";
            lblLueckeVorU.Visible = false;
            // 
            // lblRente
            // 
            lblRente.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            lblRente.Font = new Font("Microsoft Sans Serif", 8.25f);
            lblRente.Location = new Point(3, 394);
            lblRente.Name = "lblRente";
            lblRente.Size = new Size(161, 20);
            lblRente.TabIndex = 1;
            lblRente.Tag = "ignore";
            lblRente.Text = "Leistung:";
            // 
            // lblBeitrag
            // 
            lblBeitrag.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            lblBeitrag.Font = new Font("Microsoft Sans Serif", 8.25f);
            lblBeitrag.Location = new Point(3, 370);
            lblBeitrag.Name = "lblBeitrag";
            lblBeitrag.Size = new Size(161, 20);
            lblBeitrag.TabIndex = 0;
            lblBeitrag.Tag = "ignore";
            lblBeitrag.Text = "Beitrag:";
            // 
            // pnlContent
            // 
            pnlContent.BackColor = Color.Transparent;
            pnlContent.Dock = DockStyle.Fill;
            pnlContent.Location = new Point(167, 0);
            pnlContent.Name = "pnlContent";
            pnlContent.Size = new Size(899, 419);
            pnlContent.TabIndex = 1;
            pnlContent.Tag = "ignore";
            // 
            // BeitragsOptimum
            // 
            AutoScaleMode = AutoScaleMode.None;
            BackColor = Color.White;
            Controls.Add(pnlContent);
            Controls.Add(panel1);
            Name = "BeitragsOptimum";
            Size = new Size(1066, 419);
            panel1.ResumeLayout(false);
            ResumeLayout(false);
        }

        #region Fields

        /// <summary>
        /// Holds one child per Beitraege entry, in the same order, filled on the first
        /// InitializeBeitragsControl call.
        /// </summary>
        private readonly List<BOpt> beitragOpts = new List<BOpt>();
        private List<BeitragLeistungData> beitraege = new List<BeitragLeistungData>();
        /// <summary>
        /// Remembers a hideLock call so it can be applied to children created afterwards.
        /// </summary>
        private bool hideLockTemp;
        private readonly object lockObject = new object();
        /// <summary>
        /// Upper cap for the total used by VerteileWerte; replaced by every
        /// InitializeBeitragsControl call.
        /// </summary>
        private decimal maxValue = 1;
        private decimal minValue;
        private bool showLuecke;
        /// <summary>
        /// True while InitializeBeitragsControl or VerteileWerte is running; blocks nested
        /// redistribution.
        /// </summary>
        private bool updating;

        private IContainer components;
        internal UltraPanel panel1;
        private UltraPanel pnlContent;
        public UltraLabel lblRente;
        public UltraLabel lblBeitrag;
        public UltraLabel lblLueckeNachU;
        public UltraLabel lblLueckeVorU;

        #endregion Fields
    }
}
