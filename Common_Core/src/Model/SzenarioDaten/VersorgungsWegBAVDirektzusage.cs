/*
 * Sets up a company pension path of type BAV_Direktzusage. The constructor stamps that Rententyp
 * on itself, on a calculation mapper whose class is named in the application settings, and on both
 * applicant objects, which it also marks as VI and PA. Whether the path is offered comes from the
 * UI settings.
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
    public class VersorgungsWegBAVDirektzusage : VersorgungsWegBetrieblicheAltersVorsorge
    {
        public VersorgungsWegBAVDirektzusage()
            : base()
        {
            Rententyp rentenTyp = Rententyp.BAV_Direktzusage;

            this.setRententyp(rentenTyp);

            Calc_VersorgungswegBAV_Mapper mapper = (Calc_VersorgungswegBAV_Mapper)ClassReference.instantiate(
                    ConfigManager.getInstance().getApplicationSettings().getClassCalcVersorgungswegBavMapper());

            mapper.setRententyp(rentenTyp);
            setBAVMapper(mapper);

            this.setSupported(ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().isVersorgungswegBAVDirektzusagegSupported());

            getAntragstellerVI().setRententyp(rentenTyp);
            getAntragstellerVI().setVIPA(VIPA.VI);

            getAntragstellerPA().setRententyp(rentenTyp);
            getAntragstellerPA().setVIPA(VIPA.PA);
        }

        /// <summary>
        /// Returns false for this path type, overriding the base class.
        /// </summary>
        override public bool isHatSparleistungMaximalFoerderbar()
        {
            return false;
        }
    }
}
