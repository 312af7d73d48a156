/*
 * Holds only a logger in a class marked obsolete for GRP, with no calculation or printing of its
 * own; any use raises a compiler warning with the attribute's message.
 */
using System;
using SyraNor.Quotes.QuotationXpress;
using SyraNor.Quotes.QuariNia;
using SyraNor.Quotes.QuariNia.Enums;
using SyraNor.Quotes.QuariNia.Contacts;
using SyraNor.Quotes.QuariNia.Settings;
using SyraNor.Quotes.QuariNia.Printing;
using SyraNor.Quotes.QuariNia.Products;


using iTextSharp.text;
using iTextSharp.text.pdf;

using BriroBex.Common;

using EvraRia.Logging.Interfaces;
using EvraRia.Logging;


namespace BriroBex.GRP
{
    [Obsolete("GRP wird nicht mehr unterstütz")]
    public class Calc_GRP
    {
        private static readonly ILog LOG = LogManager.getLogger(typeof(Calc_GRP));
    }
}
