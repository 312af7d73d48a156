/*
 * Holds the employer-side result: a list of per-entry outputs, each wrapping an IOutputBAV, and
 * company-wide figures set one by one by the calculation. These figures cover social insurance
 * savings, employer subsidy, savings before and after tax, the §100 subsidy amount, company tax
 * and sums per insurance branch. Every value has a matching setter and getter, so a caller must
 * set a figure before reading it back.
 */
using EvraRia.Collection.Interfaces;
using Common_Core.Model.Adapter.BAV.Output;

namespace Common_Core.Model.Adapter.ArbGR.Output
{
    public interface IOutputArbGR
    {
        IListJN<IOutputArbGRDaten> getOutputArbGRDaten();
        void setSVErsparnis(decimal p);
        decimal getSVErsparnis();
        void setSummeAGZuschuss(decimal p);
        decimal getSummeAGZuschuss();
        void setErsparnisVorSteuer(decimal p);
        decimal getErsparnisVorSteuer();
        void setErsparnisNachSteuer(decimal p);
        decimal getErsparnisNachSteuer();
        void setFoerderbetragParagraph100(decimal p);
        decimal getFoerderbetragParagraph100();
        void setUnternehmenssteuer(decimal p);
        decimal getUnternehmenssteuer();
        void setSummeRV(decimal p0);
        decimal getSummeRV();
        void setSummeAV(decimal p0);
        decimal getSummeAV();
        void setSummeKV(decimal p0);
        decimal getSummeKV();
        void setSummePV(decimal p0);
        decimal getSummePV();
        /// <summary>
        /// Unlike the Summe values, the ProAN figures are stored per employee (AN).
        /// </summary>
        void setProduktbeitragProAN(decimal p0);
        decimal getProduktbeitragProAN();
        void setSummeU1(decimal p0);
        decimal getSummeU1();
        void setSummeU2(decimal p0);
        decimal getSummeU2();
        void setSummeU3(decimal p0);
        decimal getSummeU3();
        void setAGZuschussProAN(decimal agZuschussAn);
        decimal getAGZuschussProAN();
    }
}
