/*
 * Supplies the tariff finder's input interface from a TariffinderTarife settings object, a pension
 * type and a flag, all fixed at construction. Most getters pass straight through to the settings
 * object. The four weighting factors are looked up for the stored pension type, and the tariff
 * table comes from the global user configuration instead.
 */
using System.Data;
using ZaldeNor.Tariffinder.Input;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten.Tariffinder;
using Common_Core.UserConfig;

namespace Common_Core.Model.Adapter.Tariffinder.Input {
    public class InputTarifFinder : IInputTarifFinder {
        private readonly bool berechneBOLZ;
        /// <summary>
        /// Selects which weighting factors the four getGewichtung methods return, and is also
        /// handed out by getRentenArt.
        /// </summary>
        private readonly Rententyp rententyp;
        private readonly TariffinderTarife tariffinderTarife;

        //Tariffinder
        public InputTarifFinder(TariffinderTarife tariffinderTarife1, Rententyp rententyp1,
            bool berechneBOLZ1) {
            tariffinderTarife = tariffinderTarife1;
            rententyp = rententyp1;
            berechneBOLZ = berechneBOLZ1;
        }

        #region IInputTarifFinder Members

        public TF_Versicherungsweg getVersicherungsweg() {
            return tariffinderTarife.getVersicherungsweg();
        }

        public TF_Anlegertyp getAnlegertyp() {
            return tariffinderTarife.getAnlegertyp();
        }

        public bool isErwerbEigenheim() {
            return tariffinderTarife.isErwerbEigenheim();
        }

        public int getZeitErwerbEigenheim() {
            return tariffinderTarife.getZeitErwerbEigenheim();
        }

        public decimal getGewichtungFlexibilitaet() {
            return tariffinderTarife.getGewichtungsfaktorFlexibilitaet(rententyp);
        }

        public decimal getGewichtungSicherheit() {
            return tariffinderTarife.getGewichtungsfaktorSicherheit(rententyp);
        }

        public decimal getGewichtungTransparenz() {
            return tariffinderTarife.getGewichtungsfaktorTransparenz(rententyp);
        }

        public decimal getGewichtungBruttorendite() {
            return tariffinderTarife.getGewichtungsfaktorBruttorendite(rententyp);
        }

        /// <summary>
        /// Read from the UserConfigManager singleton on each call rather than from
        /// tariffinderTarife, so every instance sees the same table.
        /// </summary>
        public DataSet getTarife() {
            return UserConfigManager.getInstance().getTariffinderTarife();
        }

        public int getAnzahlTarife() {
            return tariffinderTarife.getAnzahlTarife();
        }

        public Rententyp getRentenArt() {
            return rententyp;
        }

        public bool isBerechneBOLZ() {
            return berechneBOLZ;
        }

        #endregion
    }
}
