namespace DrateMex.BIO
{
    /// <summary>Keys of the info texts (HTML) that the BIO screens open by name.</summary>
    public enum InfoID
    {
        InfoBioArbeitskraftabsicherungBestehendeVersorgung,
        InfoBioArbeitskraftabsicherungGesetzlicheErwerbsminderungsrente,
        InfoBioArbeitskraftabsicherungPrivateBerufsunfaehigkeitsrente,
        InfoBioArbeitskraftabsicherungPrivateErwerbsunfaehigkeitsrente,
        InfoBioArbeitskraftabsicherungPrivateGrundfaehigkeitsrente,
        RBBAbsicherungsbedarfArbeitskraft
    }

    /// <summary>
    /// Occupation match categories of the BU occupation list (column Kategorie): Category1 is a
    /// sure match of the GFV/SKV occupation.
    /// </summary>
    public static class Occupation
    {
        public static class BUCategory
        {
            public const int Category1 = 0;
        }
    }
}
