/*
 * Holds two Antragsteller references as public fields, with no logic of its own.
 */
using Common_Core.Model.SzenarioDaten;
using Common_Core.Model.Kundendaten;
using EvnoTo.Util;

namespace DrateMex.CustomControls
{
    sealed class AntragstellerUIData
    {
        public Antragsteller VI;
        public Antragsteller PA;
    }
}
