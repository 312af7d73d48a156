/*
 * Sets up a company pension path of type BAV_Pensionskasse. The constructor assigns that Rententyp
 * to itself, to a calculation mapper whose class comes from the application settings, and to both
 * applicant objects, which it marks as VI and PA. The UI settings supply whether the path is
 * supported.
 */
using System;
using Common_Base;
using Common_Base.Application;
using Common_Base.Config;
using Common_Core.Model.Calc_Mapper;
using Common_Base_Calc.Types.Enums;

namespace Common_Core.Model.SzenarioDaten
{
    [Serializable]
    public class VersorgungsWegBAVPensionskasse : VersorgungsWegBetrieblicheAltersVorsorge
    {
        public VersorgungsWegBAVPensionskasse()
            : base()
        {
            Rententyp rentenTyp = Rententyp.BAV_Pensionskasse;
            this.setRententyp(rentenTyp);

            Calc_VersorgungswegBAV_Mapper mapper = (Calc_VersorgungswegBAV_Mapper)ClassReference.instantiate(
                    ConfigManager.getInstance().getApplicationSettings().getClassCalcVersorgungswegBavMapper());

            mapper.setRententyp(rentenTyp);
            setBAVMapper(mapper);

            this.setSupported(ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().isVersorgungswegBAVPensionskasseSupported());

            getAntragstellerVI().setRententyp(rentenTyp);
            getAntragstellerVI().setVIPA(VIPA.VI);

            getAntragstellerPA().setRententyp(rentenTyp);
            getAntragstellerPA().setVIPA(VIPA.PA);
        }

        /// <summary>
        /// Returns true for this path type, overriding the base class.
        /// </summary>
        override public bool isHatSparleistungMaximalFoerderbar()
        {
            return true;
        }
    }
}
