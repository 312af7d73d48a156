/*
 * Extends the shared investor-type question with a usage setting (FrageVerwendung), which starts
 * as BEIDE and changes only through its setter.
 */
using Common_Core.Util.Fragen;
using Common_Core.Model.Kundendaten;
using EvnoTo.INVEST.Model.Types.Enums;

namespace EvnoTo.INVEST.Model.Szenariodaten
{
    public class FrageAnlegertyp : Common_Core.Util.Fragen.FrageAnlegertyp
    {
        public FrageVerwendung getFrageVerwendung()
        {
            return this.frageVerwendung;
        }

        public void setFrageVerwendung(FrageVerwendung value)
        {
            this.frageVerwendung = value;
        }

        private FrageVerwendung frageVerwendung = FrageVerwendung.BEIDE;
    }
}
