using Common_UI.ApplicationFrames;

namespace DrateMex.BIO.ApplicationFrames.BiometrischeRisiken
{
    // Information on the biometric risks without a sheet of their own: each shows its info text.

    /// <summary>Occupational and/or earning incapacity, as the two flags ask.</summary>
    public class Berufserwerbsunfaehigkeit : HTMLInfoBox
    {
        public Berufserwerbsunfaehigkeit(bool berufsunfaehigkeit, bool erwerbsunfaehigkeit)
            : base(berufsunfaehigkeit && erwerbsunfaehigkeit ? "InfoBioBerufsErwerbsunfaehigkeit"
                       : berufsunfaehigkeit ? "InfoBioBerufsunfaehigkeit" : "InfoBioErwerbsunfaehigkeit",
                   berufsunfaehigkeit && erwerbsunfaehigkeit ? "Absicherung bei Berufs- und Erwerbsunfähigkeit"
                       : berufsunfaehigkeit ? "Absicherung bei Berufsunfähigkeit" : "Absicherung bei Erwerbsunfähigkeit",
                   "Biometrische Risiken", 850, 500)
        {
        }
    }

    /// <summary>Loss of basic abilities.</summary>
    public class Grundfaehigkeit : HTMLInfoBox
    {
        public Grundfaehigkeit()
            : base("InfoBioGrundfaehigkeit", "Absicherung bei Verlust von Grundfähigkeiten", "Biometrische Risiken", 850, 500)
        {
        }
    }

    /// <summary>Need of long-term care.</summary>
    public class Pflegefalls : HTMLInfoBox
    {
        public Pflegefalls()
            : base("InfoBioPflegefall", "Absicherung des Pflegefalls", "Biometrische Risiken", 850, 500)
        {
        }
    }

    /// <summary>Death.</summary>
    public class Todesfall : HTMLInfoBox
    {
        public Todesfall()
            : base("InfoBioTodesfall", "Absicherung im Todesfall", "Biometrische Risiken", 850, 500)
        {
        }
    }
}
