/*
 * Plain data holder with no behaviour: every member is an auto-property with a public getter and
 * setter, so any caller can read or overwrite any value at any time, and nothing checks ranges or
 * consistency between values such as MinValue and MaxValue.
 */
using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BIO.Types.Enum;
using EvraRia.Drawing;
using System;

namespace EvnoTo.BIO
{
    public class BeitragLeistungData
    {
        public string Text { get; set; }

        public string Key { get; set; }

        public decimal GewuenschteAbsicherung { get; set; }

        public decimal BestehendeAbsicherung { get; set; }

        public decimal OffeneAbsicherung { get; set; }

        public decimal MinValue { get; set; }

        public decimal MaxValue { get; set; }

        public decimal AktuellerBeitrag { get; set; }

        public decimal AktuelleLeistung { get; set; }

        /// <summary>
        /// Starts as a fresh ColorJN, so it is not null by default, unlike FakeTonneFarbe, which
        /// stays null until it is assigned.
        /// </summary>
        public ColorJN Color { get; set; } = new ColorJN();

        public bool Umsetzung { get; set; }

        public bool IstLeistungMonatswert { get; set; }

        public bool Locked { get; set; }

        public DisplayModeBOPT DisplayMode { get; set; }

        public ILebensversicherungVALBEREL ILebensversicherungVALBEREL { get; set; }

        public decimal FakeTonneWert { get; set; }

        public decimal FakeLueckeWert { get; set; }

        public ColorJN FakeTonneFarbe { get; set; }

        public Type CalcButtonForm { get; set; }

        public Ampel AmpelAtStartup { get; set; }

        public Ampel AmpelNachUmsetzung { get; set; }

        public decimal LueckeNachUmsetzung { get; set; }

        public bool TextAlignmentTop { get; set; }
    }
}
