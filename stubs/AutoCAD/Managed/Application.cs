// Stands in for AutoCAD's managed API: the one member the add-in reads at start, the running application's COM object.
namespace Autodesk.AutoCAD.ApplicationServices
{
    public static class Application
    {
        static object app;

        /// <summary>The application object: the one the host set, else a stand-in application started on first use.</summary>
        public static object AcadApplication
        {
            get => app ?? (app = new Autodesk.AutoCAD.Interop.AcadApplicationClass());
            set => app = value;
        }
    }
}
