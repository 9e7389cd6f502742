// Stands in for AutoCAD's/BricsCAD's COM interop: the drawing object interfaces and enums (Autodesk.AutoCAD.Interop.Common).
namespace Autodesk.AutoCAD.Interop.Common
{
    public enum AcActiveSpace { acPaperSpace = 0, acModelSpace = 1 }
    /// <summary>
    /// AcSelect declares only the three modes shown; AutoCAD's window, crossing, fence, previous
    /// and last modes (0 to 4) are not declared.
    /// </summary>
    public enum AcSelect { acSelectionSetAll = 5, acSelectionSetWindowPolygon = 6, acSelectionSetCrossingPolygon = 7 }
    /// <summary>
    /// Only left alignment and the nine top, middle and bottom alignments are declared, with
    /// AutoCAD's values; AutoCAD's center, right, aligned, middle and fit alignments (1 to 5) are
    /// not.
    /// </summary>
    public enum AcAlignment
    {
        acAlignmentLeft = 0,
        acAlignmentTopLeft = 6, acAlignmentTopCenter = 7, acAlignmentTopRight = 8,
        acAlignmentMiddleLeft = 9, acAlignmentMiddleCenter = 10, acAlignmentMiddleRight = 11,
        acAlignmentBottomLeft = 12, acAlignmentBottomCenter = 13, acAlignmentBottomRight = 14
    }
    /// <summary>
    /// The three center attachment points, which AutoCAD numbers 2, 5 and 8, are not declared.
    /// </summary>
    public enum AcAttachmentPoint
    {
        acAttachmentPointTopLeft = 1, acAttachmentPointTopRight = 3, acAttachmentPointMiddleLeft = 4,
        acAttachmentPointMiddleRight = 6, acAttachmentPointBottomLeft = 7, acAttachmentPointBottomRight = 9
    }
    public enum AcAttributeMode { acAttributeModeNormal = 0, acAttributeModeVerify = 4, acAttributeModeMultipleLine = 32 }
    public enum AcValueDataType { acLong = 1, acDouble = 2, acString = 4, acDate = 8, acPoint3d = 32, acGeneral = 512 }
    public enum AcValueUnitType { acUnitless = 0, acUnitAngle = 2 }
    /// <summary>
    /// Only four of AutoCAD's color constants are declared; the others, such as acRed (1) and
    /// acWhite (7), are not.
    /// </summary>
    public enum ACAD_COLOR { acByBlock = 0, acYellow = 2, acCyan = 4, acByLayer = 256 }
    public enum AcColorMethod { acColorMethodByLayer = 192, acColorMethodByBlock = 193, acColorMethodByRGB = 194, acColorMethodByACI = 195 }
    /// <summary>
    /// ac90degrees and ac270degrees, which AutoCAD numbers 1 and 3, are not declared.
    /// </summary>
    public enum AcPlotRotation { ac0degrees = 0, ac180degrees = 2 }
    public enum AcRegenType { acActiveViewport = 0, acAllViewports = 1 }
    public enum AcExtendOption { acExtendNone = 0 }
    public enum AcPlotPolicy { acPolicyLegacy = 1 }
    public enum AcPreviewMode { acFullPreview = 1 }
    public enum AcPlotScale { acScaleToFit = 0 }

    /// <summary>
    /// AutoCAD's AcadObject also has ObjectID, OwnerID, Application, Database,
    /// HasExtensionDictionary and Erase, and this interface declares none of them.
    /// </summary>
    public interface AcadObject
    {
        string Handle { get; }
        string ObjectName { get; }
        AcadDocument Document { get; }
        void Delete();
        AcadDictionary GetExtensionDictionary();
        void GetXData(string AppName, out object XDataType, out object XDataValue);
        void SetXData(object XDataType, object XDataValue);
    }

    /// <summary>
    /// RegisteredApplications, Groups and DimStyles are among AutoCAD's database collections that
    /// this interface does not declare.
    /// </summary>
    public interface AcadDatabase : AcadObject
    {
        AcadModelSpace ModelSpace { get; }
        AcadPaperSpace PaperSpace { get; }
        AcadBlocks Blocks { get; }
        AcadLayers Layers { get; }
        AcadLayouts Layouts { get; }
        AcadLineTypes Linetypes { get; }
        AcadTextStyles TextStyles { get; }
        AcadDictionaries Dictionaries { get; }
        AcadPlotConfigurations PlotConfigurations { get; }
        AcadViewports Viewports { get; }
        AcadSummaryInfo SummaryInfo { get; }
        object CopyObjects(object Objects, object Owner = null, object IdPairs = null);
    }

    /// <summary>
    /// TransformBy, Mirror and Hyperlinks are among AutoCAD's entity members that this interface
    /// does not declare.
    /// </summary>
    public interface AcadEntity : AcadObject
    {
        ACAD_COLOR Color { get; set; }
        AcadAcCmColor TrueColor { get; set; }
        string Layer { get; set; }
        string Linetype { get; set; }
        double LinetypeScale { get; set; }
        int Lineweight { get; set; }
        string Material { get; set; }
        string PlotStyleName { get; set; }
        bool Visible { get; set; }
        string EntityTransparency { get; set; }
        string EntityName { get; }
        object Copy();
        void GetBoundingBox(out object MinPoint, out object MaxPoint);
        void Highlight(bool HighlightFlag);
        object IntersectWith(object IntersectObject, AcExtendOption option);
        void Move(object FromPoint, object ToPoint);
        void Rotate(object BasePoint, double RotationAngle);
        void ScaleEntity(object BasePoint, double ScaleFactor);
        void Update();
    }

    public interface AcadLine : AcadEntity { object StartPoint { get; set; } object EndPoint { get; set; } }
    public interface AcadCircle : AcadEntity { object Center { get; set; } double Radius { get; set; } }
    public interface AcadArc : AcadEntity
    {
        object Center { get; set; } double Radius { get; set; } object StartPoint { get; } object EndPoint { get; }
        double StartAngle { get; set; } double EndAngle { get; set; }
    }
    public interface AcadEllipse : AcadEntity
    {
        object Center { get; set; } double MajorRadius { get; set; } double MinorRadius { get; set; } object StartPoint { get; }
    }
    public interface AcadPoint : AcadEntity { object Coordinates { get; set; } }
    public interface AcadLWPolyline : AcadEntity
    {
        object Coordinates { get; set; } bool Closed { get; set; } double ConstantWidth { get; set; } double Area { get; }
        void GetWidth(int Index, out double StartWidth, out double EndWidth);
    }
    public interface AcadPolyline : AcadEntity { object Coordinates { get; set; } bool Closed { get; set; } double ConstantWidth { get; set; } }
    public interface Acad3DPolyline : AcadEntity { object Coordinates { get; set; } bool Closed { get; set; } }
    public interface AcadMLine : AcadEntity { object Coordinates { get; set; } double MLineScale { get; set; } string StyleName { get; } }
    public interface AcadText : AcadEntity
    {
        AcAlignment Alignment { get; set; } double Height { get; set; } object InsertionPoint { get; set; } double Rotation { get; set; }
        string StyleName { get; set; } object TextAlignmentPoint { get; set; } string TextString { get; set; }
    }
    public interface AcadMText : AcadEntity
    {
        AcAttachmentPoint AttachmentPoint { get; set; } double Height { get; set; } object InsertionPoint { get; set; } double Rotation { get; set; }
        string StyleName { get; set; } string TextString { get; set; } double Width { get; set; }
    }
    public interface AcadAttribute : AcadText
    {
        bool Constant { get; set; } bool Invisible { get; set; } bool LockPosition { get; set; } bool MTextAttribute { get; set; }
        double MTextBoundaryWidth { get; set; } bool Preset { get; set; } string PromptString { get; set; } string TagString { get; set; }
        bool Verify { get; set; }
    }
    public interface AcadAttributeReference : AcadText
    {
        bool Constant { get; } bool Invisible { get; set; } bool LockPosition { get; set; } bool MTextAttribute { get; set; }
        double MTextBoundaryWidth { get; set; } string TagString { get; set; }
    }
    public interface AcadDimension : AcadEntity { string StyleName { get; set; } double TextHeight { get; set; } double TextRotation { get; set; } }
    public interface AcadRegion : AcadEntity { }
    public interface AcadSpline : AcadEntity { }
    public interface AcadBlockReference : AcadEntity
    {
        string Name { get; set; } object InsertionPoint { get; set; } double Rotation { get; set; }
        double XScaleFactor { get; set; } double YScaleFactor { get; set; } double ZScaleFactor { get; set; }
        object Explode();
        object GetAttributes();
    }
    public interface AcadHatch : AcadEntity
    {
        string PatternName { get; } double PatternAngle { get; set; } double PatternScale { get; set; } double PatternSpace { get; set; }
        bool PatternDouble { get; set; } int HatchStyle { get; set; } bool AssociativeHatch { get; set; } AcadAcCmColor BackgroundColor { get; set; }
        int NumberOfLoops { get; }
        void AppendOuterLoop(object ObjectArray);
        void AppendInnerLoop(object ObjectArray);
        void GetLoopAt(int Index, out object Loop);
    }
    public interface AcadPViewport : AcadEntity
    {
        object Center { get; set; } double Width { get; set; } double Height { get; set; } double CustomScale { get; set; }
        double TwistAngle { get; set; } bool ViewportOn { get; set; }
        void Display(bool bStatus);
    }
    public interface AcadTable : AcadEntity
    {
        void DeleteRows(int row, int rows);
        void SetCellAlignment(int row, int col, int cellAlignment);
        void SetCellContentColor(int row, int col, AcadAcCmColor pColor);
        void SetCellDataType(int row, int col, AcValueDataType dataType, AcValueUnitType unitType);
        void SetCellTextHeight(int row, int col, double TextHeight);
        void SetCellTextStyle(int row, int col, string bstrName);
        void SetCellValue(int row, int col, object val);
        void SetColumnWidth(int col, double Width);
        void SetRowHeight(int row, double Height);
    }

    /// <summary>
    /// AutoCAD's block also offers AddArc, AddEllipse, AddPolyline and the dimension methods, which
    /// are not declared here, so arcs and ellipses cannot be added through this interface.
    /// </summary>
    public interface AcadBlock : AcadObject, IEnumerable
    {
        string Name { get; set; }
        int Count { get; }
        bool IsLayout { get; }
        bool IsXRef { get; }
        string Path { get; set; }
        AcadLayout Layout { get; }
        AcadEntity Item(object Index);
        AcadAttribute AddAttribute(double Height, AcAttributeMode Mode, string Prompt, object InsertionPoint, string Tag, string Value);
        AcadCircle AddCircle(object Center, double Radius);
        AcadHatch AddHatch(int PatternType, string PatternName, bool Associativity, object HatchObjectType = null);
        AcadLWPolyline AddLightWeightPolyline(object VerticesList);
        AcadLine AddLine(object StartPoint, object EndPoint);
        AcadMLine AddMLine(object VertexList);
        AcadMText AddMText(object InsertionPoint, double Width, string Text);
        AcadTable AddTable(object InsertionPoint, int NumRows, int NumColumns, double RowHeight, double ColWidth);
        AcadText AddText(string TextString, object InsertionPoint, double Height);
        AcadPoint AddPoint(object Point);
        AcadBlockReference InsertBlock(object InsertionPoint, string Name, double Xscale, double Yscale, double ZScale, double Rotation, object Password = null);
    }
    public interface AcadModelSpace : AcadBlock { }
    public interface AcadPaperSpace : AcadBlock { AcadPViewport AddPViewport(object Center, double Width, double Height); }

    public interface AcadPlotConfiguration : AcadObject
    {
        string Name { get; set; }
        string CanonicalMediaName { get; set; }
        string ConfigName { get; set; }
        int PaperUnits { get; set; }
        AcPlotRotation PlotRotation { get; set; }
        string StyleSheet { get; set; }
        bool PlotWithPlotStyles { get; set; }
        AcPlotScale StandardScale { get; set; }
        bool ModelType { get; }
        void CopyFrom(AcadPlotConfiguration pPlotConfig);
        object GetCanonicalMediaNames();
        void GetCustomScale(out double Numerator, out double Denominator);
        string GetLocaleMediaName(string Name);
        void GetPaperMargins(out object LowerLeft, out object UpperRight);
        void GetPaperSize(out double Width, out double Height);
        object GetPlotDeviceNames();
        object GetPlotStyleTableNames();
        void RefreshPlotDeviceInfo();
        void SetCustomScale(double Numerator, double Denominator);
    }
    public interface AcadLayout : AcadPlotConfiguration { AcadBlock Block { get; } int TabOrder { get; set; } }

    public interface AcadLayer : AcadObject
    {
        string Name { get; set; } string Description { get; set; } bool Freeze { get; set; } bool LayerOn { get; set; } bool Lock { get; set; }
        string Linetype { get; set; } AcadAcCmColor TrueColor { get; set; } bool ViewportDefault { get; set; }
    }
    public interface AcadLineType : AcadObject { string Name { get; set; } }
    public interface AcadTextStyle : AcadObject { string Name { get; } }
    public interface AcadViewport : AcadObject { string Name { get; } object Center { get; set; } }
    public interface AcadSortentsTable : AcadObject { void MoveToBottom(object Objects); void MoveToTop(object Objects); }
    public interface AcadDictionary : AcadObject, IEnumerable
    {
        int Count { get; }
        AcadObject AddObject(string Keyword, string ObjectName);
        AcadXRecord AddXRecord(string Keyword);
        AcadObject GetObject(string Name);
        AcadObject Item(object Index);
        AcadObject Remove(string Name);
    }
    public interface AcadXRecord : AcadObject
    {
        void GetXRecordData(out object XRecordDataType, out object XRecordDataValue);
        void SetXRecordData(object XRecordDataType, object XRecordDataValue);
    }

    public interface AcadLayouts : AcadObject, IEnumerable { int Count { get; } AcadLayout Add(string Name); AcadLayout Item(object Index); }
    public interface AcadBlocks : AcadObject, IEnumerable { int Count { get; } AcadBlock Add(object InsertionPoint, string Name); AcadBlock Item(object Index); }
    public interface AcadLayers : AcadObject, IEnumerable { int Count { get; } AcadLayer Add(string Name); AcadLayer Item(object Index); }
    public interface AcadLineTypes : AcadObject, IEnumerable
    {
        int Count { get; } AcadLineType Add(string Name); AcadLineType Item(object Index); void Load(string Name, string FileName);
    }
    public interface AcadTextStyles : AcadObject, IEnumerable { int Count { get; } AcadTextStyle Add(string Name); AcadTextStyle Item(object Index); }
    public interface AcadDictionaries : AcadObject, IEnumerable { int Count { get; } AcadObject Add(string Name); AcadObject Item(object Index); }
    public interface AcadViewports : AcadObject, IEnumerable { int Count { get; } AcadViewport Item(object Index); }
    public interface IAcadPlotConfigurations : AcadObject, IEnumerable
    {
        int Count { get; } AcadPlotConfiguration Add(string Name, object ModelType = null); AcadPlotConfiguration Item(object Index);
    }
    public interface AcadPlotConfigurations : IAcadPlotConfigurations { }

    /// <summary>
    /// AutoCAD's summary info also carries Author, Title, Subject, Keywords and similar properties;
    /// only the custom-info methods are declared here.
    /// </summary>
    public interface AcadSummaryInfo
    {
        int NumCustomInfo();
        void AddCustomInfo(string key, string Value);
        void GetCustomByIndex(int Index, out string pKey, out string pValue);
        void SetCustomByKey(string key, string Value);
        void RemoveCustomByKey(string key);
    }
}
