/*
 * Holds only one private static helper, on a class marked with the Obsolete attribute, so no
 * member can be called from outside the class.
 */
using System;
using EvnoTo.VALNENO.Service.Input;
using ZaldeNor.Zeitdaten.Input;
using ZaldeNor.Zeitdaten.Output;
using SyraNor.Quotes.QuariNia.Validation;
using EvnoTo.Common;
using BriroBex.Common;
using Common_Base.Config;
using Common_Core.Model.Adapter.Zeitdaten;
using BriroBex.GNB;
using SyraNor.Quotes.QuariNia.Products.GNB;
using BriroBex.GRP;
using Tool_Core.VALNENO.Service;
using EvnoTo.VALNENO.Service.Output;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Zeitdaten.Input;

namespace EvnoTo.VALNENO.Service
{
    [System.Obsolete("GRP wird nicht mehr unterstütz")]
    public class ErmittleGRP
    {
        /// <summary>
        /// Same computation as in ErmittleGNB: the contract start and the pension start date,
        /// together with the configured saving years and monthly payment, go into a
        /// ZeitdatenService whose output is returned.
        /// </summary>
        private static IOutputZeitdaten getZeitdaten(EvraRia.Util.DateTimeJN versicherungsbeginn, EvraRia.Util.DateTimeJN rentenbeginnDatum)
        {
            IInputZeitdaten inputZeitdaten = new InputZeitdaten(versicherungsbeginn, rentenbeginnDatum, ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.MONATLICH);
            ZeitdatenService zeitdatenService = new ZeitdatenService(inputZeitdaten);
            return zeitdatenService.getOutputZeitdaten();
        }
    }
}
