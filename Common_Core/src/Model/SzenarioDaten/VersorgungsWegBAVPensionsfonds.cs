/*
 * Sets up a company pension path of type BAV_Pensionsfonds. The constructor gives that Rententyp
 * to this object, to a mapper created from the class name in the application settings, and to both
 * applicants, which are marked VI and PA. The UI settings decide whether the path is supported.
 */
using System;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Calc_Mapper;
using Common_Base.Config;
using Common_Base.Application;

namespace Common_Core.Model.SzenarioDaten
{
    [Serializable]
    public class VersorgungsWegBAVPensionsfonds : VersorgungsWegBetrieblicheAltersVorsorge
    {
        public VersorgungsWegBAVPensionsfonds()
            : base()
        {
            Rententyp rentenTyp = Rententyp.BAV_Pensionsfonds;
            this.setRententyp(rentenTyp);

            Calc_VersorgungswegBAV_Mapper mapper = (Calc_VersorgungswegBAV_Mapper)ClassReference.instantiate(
                    ConfigManager.getInstance().getApplicationSettings().getClassCalcVersorgungswegBavMapper());

            mapper.setRententyp(rentenTyp);
            setBAVMapper(mapper);

            this.setSupported(ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().isVersorgungswegBAVPensionsfondsSupported());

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
