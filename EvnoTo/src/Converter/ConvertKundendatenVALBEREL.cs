/*
 * Builds the converter list from the base list plus three extra converters for the VALBEREL data
 * levels.
 */
using Common_Core.DatenKonvertierung;
using EvraRia.Collection.Interfaces;

namespace EvnoTo.Converter
{
    public class ConvertKundendatenVALBEREL : ConvertKundendaten
    {

        protected override IListJN<ConvertToDatenstandYYYYMMDD> fillConverterList()
        {
            IListJN<ConvertToDatenstandYYYYMMDD> list = base.fillConverterList();
            // Each insert pushes later base entries back by one, so the three converters sit
            // consecutively at indices 6 to 8; the base list needs at least six entries.
            list.insert(6, new ConvertToDatenstand20130702_VALBEREL_XML());
            list.insert(7, new ConvertToDatenstand20160318_VALBEREL_XML());
            list.insert(8, new ConvertToDatenstand20170101_VALBEREL_XML());
            return list;
        }
    }
}
