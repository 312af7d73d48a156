/*
 * Grid contract: receives column descriptions and row values as object arrays.
 */
using EvraRia.Collection.Interfaces;

namespace Common_UI.Components.Grids.Interface
{
    public interface IMainGrid
    {
        void setData(IListJN<GridColumnDescription> gridDescriptions, IListJN<object[]> values);
    }
}
