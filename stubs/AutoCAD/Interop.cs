// Stands in for AutoCAD's/BricsCAD's COM interop: the application-level interfaces (Autodesk.AutoCAD.Interop or BricscadApp).
using System.Runtime.InteropServices;

#if BRICSCAD
namespace BricscadApp
#else
namespace Autodesk.AutoCAD.Interop
#endif
{
    public interface AcadApplication
    {
        AcadDocument ActiveDocument { get; set; }
        AcadDocuments Documents { get; }
        AcadPreferences Preferences { get; }
        AcadMenuGroups MenuGroups { get; }
        bool Visible { get; set; }
        AcadState GetAcadState();
        void Update();
        void ZoomExtents();
        void ZoomWindow(object LowerLeft, object UpperRight);
    }

    public interface AcadState { bool IsQuiescent { get; } }

    public interface AcadDocuments : IEnumerable
    {
        int Count { get; }
        AcadDocument Open(string Name, object ReadOnly = null, object Password = null);
    }

    public interface AcadDocument : AcadDatabase
    {
        AcadApplication Application { get; }
        AcadLayout ActiveLayout { get; set; }
        AcadPViewport ActivePViewport { get; set; }
        AcActiveSpace ActiveSpace { get; set; }
        bool MSpace { get; set; }
        string Name { get; }
        string FullName { get; }
        string Path { get; }
        AcadPlot Plot { get; }
        AcadSelectionSets SelectionSets { get; }
        AcadUtility Utility { get; }
        void Close(object SaveChanges = null, object FileName = null);
        void Save();
        void SaveAs(string FullFileName, object SaveAsType = null, object vSecurityParams = null);
        void Export(string FileName, string Extension, AcadSelectionSet SelectionSet);
        void Wblock(string FileName, AcadSelectionSet SelectionSet);
        object GetVariable(string Name);
        void SetVariable(string Name, object Value);
        void SendCommand(string Command);
        void Regen(AcRegenType WhichViewports);
        AcadObject HandleToObject(string Handle);
    }

    public interface AcadPreferences
    {
        AcadPreferencesDisplay Display { get; }
        AcadPreferencesOutput Output { get; }
        AcadPreferencesFiles Files { get; }
        AcadPreferencesProfiles Profiles { get; }
    }
    public interface AcadPreferencesDisplay { bool LayoutCreateViewport { get; set; } }
    public interface AcadPreferencesOutput { AcPlotPolicy PlotPolicy { get; set; } }
    public interface AcadPreferencesFiles { string SupportPath { get; set; } }
    public interface AcadPreferencesProfiles
    {
        string ActiveProfile { get; set; }
        void ExportProfile(string ProfileName, string RegFile);
    }

    public interface AcadPlot
    {
        bool BatchPlotProgress { get; set; }
        bool QuietErrorMode { get; set; }
        int NumberOfCopies { get; set; }
        bool PlotToFile(string plotFile, object plotConfig = null);
        bool PlotToDevice(object plotConfig = null);
        void SetLayoutsToPlot(object layoutList);
        void StartBatchMode(int entryCount);
        bool DisplayPlotPreview(AcPreviewMode Preview);
    }

    public interface AcadUtility
    {
        double AngleFromXAxis(object StartPoint, object EndPoint);
        object GetCorner(object Point, object Prompt = null);
        object GetPoint(object Point = null, object Prompt = null);
        void GetEntity(out object Object, out object PickedPoint, object Prompt = null);
        object PolarPoint(object Point, double Angle, double Distance);
    }

    public interface AcadSelectionSet : IEnumerable
    {
        string Name { get; }
        int Count { get; }
        AcadEntity Item(object Index);
        void AddItems(object pSelSet);
        void Clear();
        void Delete();
        void Select(AcSelect Mode, object Point1 = null, object Point2 = null, object FilterType = null, object FilterData = null);
        void SelectAtPoint(object Point, object FilterType = null, object FilterData = null);
        void SelectByPolygon(AcSelect Mode, object PointsList, object FilterType = null, object FilterData = null);
        void SelectOnScreen(object FilterType = null, object FilterData = null);
    }

    public interface AcadSelectionSets : IEnumerable
    {
        int Count { get; }
        AcadSelectionSet Add(string Name);
        AcadSelectionSet Item(object Index);
    }

    public interface AcadMenuGroup
    {
        string Name { get; }
        string MenuFileName { get; }
        void Unload();
    }

    public interface AcadMenuGroups : IAcadMenuGroups { }
}
