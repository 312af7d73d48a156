/*
 * Supplies life-expectancy input for one person of a customer. Birth date and sex are read on each
 * call from the person chosen by vipa. Pension start age and life expectancy are the values passed
 * to the constructor. The mortality table and the fixed-default flag come from user and
 * application configuration at call time, and the calculation date from the application context.
 */
using ZaldeNor.Lebenserwartung.Input;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Interfaces;
using Common_Core.Model.Kundendaten;
using Common_Core.UserConfig;
using EvraRia.Util;


namespace Common_Core.Model.Adapter.Lebenserwartung.Input
{
    public class InputLebenserwartung : IInputLebenserwartung
    {

        private readonly Kunde kunde;
        /// <summary>
        /// Returned exactly as given; the class does not compute or check it.
        /// </summary>
        private readonly int lebenserwartung;
        private readonly int rentenbeginnAlter;
        private readonly VIPA vipa;

        public InputLebenserwartung(Kunde kunde, VIPA vipa, int rentenbeginnAlter, int lebenserwartung)
        {
            this.kunde = kunde;
            this.vipa = vipa;
            this.rentenbeginnAlter = rentenbeginnAlter;
            this.lebenserwartung = lebenserwartung;

        }


        public DateTimeJN getBerechnungsdatum()
        {
            return AppContextProvider.getApplicationContext().getBerechnungsdatum();
        }

        public DateTimeJN getGeburtsdatum()
        {
            return kunde.getPerson(vipa).getGeburtsdatum();
        }

        public Geschlecht getGeschlecht()
        {
            return kunde.getPerson(vipa).getGeschlecht();
        }

        public int getLebenserwartung()
        {
            return lebenserwartung;
        }

        public int getRentenbeginnAlter()
        {
            return rentenbeginnAlter;
        }

        public ISterbetafel getSterbetafel()
        {
            return UserConfigManager.getInstance().getSterbetafel();
        }

        public bool isLebenserwartungDefaultStarr()
        {
            return ConfigManager.getInstance().getApplicationSettings().isLebenserwartungDefaultStarr();
        }
    }
}
