// Stands in for BricsCAD's COM interop: the menu group collection interface of BricscadApp.
namespace BricscadApp
{
    public interface IAcadMenuGroups : IEnumerable
    {
        AcadMenuGroup Item(object Index);
        AcadMenuGroup Load(string MenuFileName, object BaseMenu = null);
    }
}
