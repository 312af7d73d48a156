/*
 * Contract for a generator that gives its template file path, holds a TextControl, and returns one
 * from an advice date and three switches.
 */
using System;
using System.Windows.Forms;
using EvraRia.Util;
using TXTextControl;

namespace Common_Print.Interfaces
{
    public interface ITXTextGenerator
    {
        String getFilePathVorlage();

        TextControl starteTextgenerierung(DateTimeJN beratungsDatum, Boolean mitBeratungsdatum, Boolean mitDisclaimer, Boolean mitSeitennummern);

        void setTxControl(TextControl value);

        TextControl getTxControl();
    }
}
