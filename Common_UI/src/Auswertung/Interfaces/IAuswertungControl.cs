/*
 * Evaluation control contract: reports whether it can print or save.
 */
namespace Common_UI.Auswertung.Interfaces
{
    public interface IAuswertungControl
    {
        bool IsSaveable { get; }
        bool IsPrintable { get; }

        void Print();
        void Save();
    }
}
