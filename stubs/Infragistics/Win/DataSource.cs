// Stand-in for the Infragistics WinForms controls: data source component.
using System.ComponentModel;

namespace Infragistics.Win.UltraWinDataSource
{
    /// <summary>Component the designer places as a data source; the grids here are bound to the code's tables.</summary>
    public class UltraDataSource : Component, ISupportInitialize
    {
        public UltraDataSource() { }
        public UltraDataSource(IContainer container) { if (container != null) container.Add(this); }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
