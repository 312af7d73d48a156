/*
 * Six parameterless info boxes, one per product, that differ only in the identifier, product title
 * and shared label they hand to HTMLInfoBox. The identifier is "Produktinformation" followed by
 * the product code, which also appears in parentheses in the title. Another product would follow
 * the same three-string pattern.
 */
using Common_UI.ApplicationFrames;

namespace DrateMex.ApplicationFrames.Produktinformationen
{
    // Product information sheets: each shows the info text "Produktinformation<product>.htm".

    public class ProduktinformationFKP : HTMLInfoBox
    {
        public ProduktinformationFKP() : base("ProduktinformationFKP", "Flexibler Kapitalplan (FKP)", "Produktinformation") { }
    }

    public class ProduktinformationGNB : HTMLInfoBox
    {
        public ProduktinformationGNB() : base("ProduktinformationGNB", "Betriebliche Altersversorgung (GNB)", "Produktinformation") { }
    }

    public class ProduktinformationGNR : HTMLInfoBox
    {
        public ProduktinformationGNR() : base("ProduktinformationGNR", "Basisrente (GNR)", "Produktinformation") { }
    }

    public class ProduktinformationGRP : HTMLInfoBox
    {
        public ProduktinformationGRP() : base("ProduktinformationGRP", "Private Rente (GRP)", "Produktinformation") { }
    }

    public class ProduktinformationXRP : HTMLInfoBox
    {
        public ProduktinformationXRP() : base("ProduktinformationXRP", "Private Rente (XRP)", "Produktinformation") { }
    }

    public class ProduktinformationGIR : HTMLInfoBox
    {
        public ProduktinformationGIR() : base("ProduktinformationGIR", "Sofortrente gegen Einmalbeitrag (GIR)", "Produktinformation") { }
    }
}
