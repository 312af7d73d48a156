/*
 * Holds the results of one BAV calculation: a before-conversion and an after-conversion
 * IOutputBAV_Umwandlung, and single figures such as product contribution, tax and social insurance
 * savings, net cost and BAV efficiency. Each value has a setter and a getter, and the calculation
 * fills them one by one.
 */
namespace Common_Core.Model.Adapter.BAV.Output
{
    public interface IOutputBAV
    {
        /// <summary>
        /// The before and after results are kept as two separate objects so that they can be
        /// compared side by side.
        /// </summary>
        void setOutputBAV_VorUmwandlung(IOutputBAV_Umwandlung umwandlung);

        IOutputBAV_Umwandlung getOutputBAV_VorUmwandlung();

        void setOutputBAV_NachUmwandlung(IOutputBAV_Umwandlung umwandlung);

        IOutputBAV_Umwandlung getOutputBAV_NachUmwandlung();

        void setVLUmwandlungInvestitionErsparnisVL(decimal value);

        decimal getVLUmwandlungInvestitionErsparnisVL();

        void setAGBeitragSVErsparnis(decimal value);

        decimal getAGBeitragSVErsparnis();

        void setProduktbeitrag(decimal value);

        decimal getProduktbeitrag();

        /// <summary>
        /// The product contribution is also stored split into a §100 part and a part without §100.
        /// </summary>
        void setProduktbeitragParagraph100(decimal value);

        decimal getProduktbeitragParagraph100();

        void setProduktbeitragOhneParagraph100(decimal value);

        decimal getProduktbeitragOhneParagraph100();

        void setSteuerErsparnis(decimal value);

        decimal getSteuerErsparnis();

        void setNettoaufwand(decimal value);

        decimal getNettoaufwand();

        void setAGErsparnis(decimal value);

        decimal getAGErsparnis();

        void setSVErsparnis(decimal value);

        decimal getSVErsparnis();

        void setVLUmwandlungBeitragAN(decimal value);

        decimal getVLUmwandlungBeitragAN();

        void setWirkungsgradBAV(decimal value);

        decimal getWirkungsgradBAV();

        void setBruttoumwandlung(decimal value);

        decimal getBruttoumwandlung();

        void setNettobeitrag(decimal value);

        decimal getNettobeitrag();

        void setAGBeitragVLUmwandlung(decimal value);

        decimal getAGBeitragVLUmwandlung();

        /// <summary>
        /// Unlike the other pairs, the getter comes before its setter.
        /// </summary>
        decimal getAGBeitragProzentEuro();        

        void setAGBeitragProzentEuro(decimal value);
    }
}
