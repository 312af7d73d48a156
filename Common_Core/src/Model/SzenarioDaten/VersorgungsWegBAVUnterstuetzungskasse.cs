/*
 * Sets up a company pension path of type BAV_Unterstuetzungskasse. The constructor passes that
 * Rententyp to this object, to a mapper instantiated from the class name in the application
 * settings, and to both applicants, which it tags as VI and PA. The supported flag is read from
 * the UI settings for this path.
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
    public class VersorgungsWegBAVUnterstuetzungskasse : VersorgungsWegBetrieblicheAltersVorsorge
    {
        public VersorgungsWegBAVUnterstuetzungskasse()
            : base()
        {
            Rententyp rententyp = Rententyp.BAV_Unterstuetzungskasse;

            this.setRententyp(rententyp);

            Calc_VersorgungswegBAV_Mapper mapper = (Calc_VersorgungswegBAV_Mapper)ClassReference.instantiate(
                    ConfigManager.getInstance().getApplicationSettings().getClassCalcVersorgungswegBavMapper());

            mapper.setRententyp(rententyp);
            setBAVMapper(mapper);

            this.setSupported(ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().isVersorgungswegBAVUnterstuetzungskasseSupported());

            getAntragstellerVI().setRententyp(rententyp);
            getAntragstellerVI().setVIPA(VIPA.VI);

            getAntragstellerPA().setRententyp(rententyp);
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
