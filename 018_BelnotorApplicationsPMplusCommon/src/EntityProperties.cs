/*
 * Describes, for one CAD object type, which entity properties are switched on, plus the caption
 * definition used to label such objects. The boolean fields are the switches; they are read and
 * written by property type through GetBoolValueByPropertyType and SetBoolValueByPropertyType, or
 * all at once through SetAllEntityProperties. The caption exists in two forms: CaptionDef, a
 * '|'-joined string such as "[Layer]|text", and CaptionDefItems, its parsed list. GetCaptionDef
 * rebuilds the string from the list and GetCaptionDefItems rebuilds the list from the string;
 * neither runs on its own. Nested enums list the object types, the groups they fall into, display
 * types and property types.
 */
using System;
using System.Collections.Generic;

namespace Belnotor.Applications.PMplus.Common
{
    public class EntityProperties
    {
        public EntityProperties()
        {

        }
        public EntityProperties(CadObjectType objectKey)
        {
            // Only the object type is set; the switch fields keep their declared defaults.
            this.CadObjectKey = objectKey;
        }

        /* ***********************
           Entity-Properties Define
           ***************************/

        public CadObjectType CadObjectKey;

        /// <summary>
        /// Layer, Color, Linetype and Designation start enabled; every other switch starts
        /// disabled.
        /// </summary>
        public bool Visible;
        public bool Layer = true;
        public bool Color = true;
        public bool Transparency;
        public bool Linetype = true;
        public bool LinetypeScale;
        public bool Lineweight;
        public bool Designation = true;
        public bool Scale;
        public bool Angle;
        public bool Width;
        public bool Closed;
        public bool Content;

        public Dictionary<EntityPropertyType, object> EntityPropertyValues;
        /// <summary>
        /// Stays null until AddCaptionDefItem or a non-empty GetCaptionDefItems creates it.
        /// </summary>
        public List<CaptionDefItem> CaptionDefItems;

        /// <summary>
        /// The default caption is a single bracketed token, which GetCaptionDefItems parses as
        /// EntityPropertyType.Layer.
        /// </summary>
        public string CaptionDef = "[Layer]";

        /// <summary>
        /// Pairs a property type with its caption text; literal text carries
        /// EntityPropertyType.None.
        /// </summary>
        public struct CaptionDefItem
        {
            /// <summary>
            /// Chaining to this() lets the constructor assign the auto-properties, whose backing
            /// fields must be definitely assigned before the property setters can be used inside a
            /// struct constructor.
            /// </summary>
            public CaptionDefItem(EntityPropertyType entPrpType, string captionStr) : this()
            {
                EntPrpType = entPrpType;
                CaptionStr = captionStr;
            }
            public EntityPropertyType EntPrpType { get; set; }
            public string CaptionStr { get; set; }
        }

        /// <summary>
        /// set all entity properties definition to a value
        /// </summary>
        public void SetAllEntityProperties(bool prpValue)
        {
            // Content is included here, though GetBoolValueByPropertyType and
            // SetBoolValueByPropertyType have no case for it.
            this.Visible = prpValue;
            this.Layer = prpValue;
            this.Color = prpValue;
            this.Transparency = prpValue;
            this.Linetype = prpValue;
            this.LinetypeScale = prpValue;
            this.Lineweight = prpValue;
            this.Designation = prpValue;
            this.Scale = prpValue;
            this.Angle = prpValue;
            this.Width = prpValue;
            this.Closed = prpValue;
            this.Content = prpValue;
        }

        /* ***********************
           CadType
           ***************************/

        public enum CadObjectType
        {
            None = -1,
            BlockRef = 0,  // PMblockReference
            Line = 1,  // PMline
            Polyline = 2,  // PMpolyline
            Polyline2D = 3,  // PMpolyline2d
            Polyline3D = 4,  // PMpolyline3d
            Multiline = 5,  // PMmline
            GroupLine = 6,  // PMgroupLine
            GroupPolyline = 7,  // PMgroupPolyline
            Hatch = 8, // PMhatch
            HatchBlockRef = 9, // PMblockReference from hatch
            HatchLine = 10, // PMline from hatch
            Point = 11,  // PMpoint
            Circle = 12,  // PMcircle
            Ellipse = 13,  // PMellipse
            GroupCircle = 14,  // PMgroupCircle
            Arc = 15,  // PMarc
            GroupCurved = 16,  // PMgroupCurved 
            Text = 17,  // PMtext
            MText = 18,  // PMmtext
            GroupText = 19,  // PMgroupText
            BemRadial = 20,  // PMradialDimension
            BemDiametric = 21,  // PMdiametricDimension
            BemRadialLarge = 22,  // PMradialDimensionLarge
            BemArc = 23,  // PMarcDimension
            BemRotated = 24,  // PMrotatedDimension
            BemOrdinate = 25,  // PMordinateDimension
            BemAligned = 26,  // PMalignedDimension
            BemLineAngular = 27,  // PMPointAngularDimension
            BemArcAngular = 28,  // PMArcAngularDimension
            GroupBem = 29,  // PMgroupBem
            ColorLegend = 30,
            Frame = 31,
            Map = 32,
            StaticEntities = 33,
            Symbol = 34,
            TimeLine = 35,
            LegDataKdSym = 36,
            LegDataKdShp = 37
        }

        /* ***********************
           CadGroup
           ***************************/

        public enum CadObjectGroup
        {
            Symbol = 0,  // Symbol
            Line = 1,  // Linie, Polylinie, Mehrfachlinie, GruppeLinie, GruppePolylinie
            Area = 2,  // Flächenpolylinie, Flächenmehrfachlinie
            Text = 3,  // Text, Textfeld, Gruppentext
            Circle = 4,  // Punkt, Kreis, Ellipse, GruppeKreis, Bogen, GruppeBogen
            Bem = 5,  // Maßzahltext, Bemaßung, Gruppenbemaßung
            Data = 6,
            DataOnRequest = 7,
            ThematicPolluter = 8,
            ExtractData = 9,
            DataBranch = 10,
            Immission = 11,
            FigureSymbol = 12,
            FigureHatchBorder = 13,
            FigureRec = 14,
            FigureName = 15,
            FigurePicture = 16,
            FigureTable = 17,
        }

        public CadObjectGroup GetCadObjectGroupByPropertyType()
        {
            // Symbol is both the BlockRef result and the fallback. Types without a case, such as
            // None, HatchBlockRef, HatchLine and ColorLegend through LegDataKdShp, all report
            // Symbol.
            CadObjectGroup cadGroupType = CadObjectGroup.Symbol;

            switch (this.CadObjectKey)
            {
                case CadObjectType.BlockRef:
                    cadGroupType = CadObjectGroup.Symbol;
                    break;
                case CadObjectType.Line:
                case CadObjectType.Polyline:
                case CadObjectType.Polyline2D:
                case CadObjectType.Polyline3D:
                case CadObjectType.Multiline:
                case CadObjectType.GroupLine:
                case CadObjectType.GroupPolyline:
                    cadGroupType = CadObjectGroup.Line;
                    break;
                // Only Hatch maps to Area; HatchBlockRef and HatchLine fall through to the Symbol
                // default.
                case CadObjectType.Hatch:
                    cadGroupType = CadObjectGroup.Area;
                    break;
                case CadObjectType.Text:
                case CadObjectType.MText:
                case CadObjectType.GroupText:
                    cadGroupType = CadObjectGroup.Text;
                    break;
                case CadObjectType.Point:
                case CadObjectType.Circle:
                case CadObjectType.Ellipse:
                case CadObjectType.GroupCircle:
                case CadObjectType.Arc:
                case CadObjectType.GroupCurved:
                    cadGroupType = CadObjectGroup.Circle;
                    break;
                case CadObjectType.BemRadial:
                case CadObjectType.BemDiametric:
                case CadObjectType.BemRadialLarge:
                case CadObjectType.BemArc:
                case CadObjectType.BemRotated:
                case CadObjectType.BemOrdinate:
                case CadObjectType.BemAligned:
                case CadObjectType.BemLineAngular:
                case CadObjectType.BemArcAngular:
                case CadObjectType.GroupBem:
                    cadGroupType = CadObjectGroup.Bem;
                    break;
            }

            return cadGroupType;
        }

        /* ***********************
           editor-display-types
           ***************************/

        public enum DisplayType
        {
            None = 0,
            Title = 1,
            Subtitle = 2,
            Description = 3,
            Content = 4,
            Textfield = 5,
            Rectangle = 6,
            Border = 7,
            TableGrid = 8,
            TableLabel = 9,
            BorderMain = 10,
            BorderSection = 11,
            BorderItems = 12,
            Distance = 13,
            Spacing = 14,
            Figure = 15,
            ItemCaption = 16,
            ItemLimits = 17,
            Position = 18,
            Layout = 19,
            Template = 20,
            BorderScreen = 21,
            IconText = 22,
            TemplateLayerColorLinetype = 23,
            Ordinate = 24,
            Immission = 25,
            Userdefined = 26,
            Line = 27,
            Standard = 28,
            Mtext = 29,
            ScaleBar = 30,
            ControlPoints = 31,
            FigureBorder = 32,
            FigureRec = 33,
        }

        /* ***********************
           CadPropertyTypes
           ***************************/

        public enum EntityPropertyType
        {
            None = -1,
            CadObjType = 0,
            ObjTypeDisplay = 1,
            CadObjHandle = 2,
            Document = 3,
            ExternDocument = 4,
            Visible = 5,
            Layer = 6,
            Color = 7,
            Transparency = 8,
            Linetype = 9,
            LinetypeScale = 10,
            Lineweight = 11,
            LineweightDisplay = 12,
            Designation = 13,
            Scale = 14,
            Angle = 15,
            AngleDisplay = 16,
            Width = 17,
            Closed = 18,
            Content = 19,
            Style = 20,
            Height = 21,
            Border = 22,
            AreaSymbol = 23,
            LoopProperties = 24,
            ObjectType = 25,
            CadObjImportHandle = 26,
            CadPropertyKey = 27,
            AreaLoops = 28,
            File = 29,
            Layout = 30,
            Position = 31,
            InsertPointX = 32,
            InsertPointY = 33,
            Reference = 34,
            FigureReference = 35,
            IsMultiLine = 36,
            ObjectCaption = 37,
            InsertionPoint = 38,
            Block = 39,
            DwgFile = 40,
            HatchMultiple = 41,
            PmKlasse = 42,
            XRefEntityHandle = 43
        }

        public EntityPropertyType EntityPropertyTypeByString(string defItm)
        {
            // Accepts only tokens that start with '[' and end with ']'. The brackets are trimmed
            // and the rest is parsed ignoring case, so "[layer]" gives Layer, while "Layer" and
            // "[Foo]" give None. An empty string fails in Substring and lands in the catch, which
            // also gives None.
            EntityPropertyType lastEnum = EntityPropertyType.None;
            try
            {
                if (defItm.Substring(0, 1) == "[" && defItm.Substring(defItm.Length - 1, 1) == "]")
                {
                    // Trim removes every leading and trailing bracket, so "[[Color]]" also parses
                    // as Color.
                    defItm = defItm.Trim(new char[] { '[', ']' });
                    lastEnum = (EntityPropertyType)Enum.Parse(typeof(EntityPropertyType), defItm, true);
                }
            }
            catch
            {
                lastEnum = EntityPropertyType.None;
            }
            return lastEnum;
        }

        public void AddCaptionDefItem(EntityPropertyType entPrp)
        {
            // Creates the list on first use, even when entPrp is None and nothing is added.
            if (this.CaptionDefItems == null)
            {
                this.CaptionDefItems = new List<CaptionDefItem>();
            }

            if (entPrp != EntityPropertyType.None)
            {
                // The token is written in the enum's own casing. CaptionDef is not updated here;
                // GetCaptionDef rebuilds it.
                this.CaptionDefItems.Add(new CaptionDefItem(entPrp, "[" + entPrp.ToString() + "]"));
            }
        }

        public void AddCaptionDefItem(string defString)
        {
            if (this.CaptionDefItems == null)
            {
                this.CaptionDefItems = new List<CaptionDefItem>();
            }
            // Literal text is stored with type None, and GetCaptionDef joins it unchanged between
            // the tokens.
            this.CaptionDefItems.Add(new CaptionDefItem(EntityPropertyType.None, defString));
        }

        /* ***********************
           Entity Property-Classes
           ***************************/

        public bool GetCaptionDef()
        {
            bool bError = false;
            try
            {
                // Clears CaptionDef first, so a null item list leaves it empty rather than keeping
                // the old text. Each item is prefixed with '|': items [Layer] and " - " build
                // "|[Layer]| - ", and cutting the first character gives "[Layer]| - ". Returns
                // true only when an exception is caught.
                this.CaptionDef = string.Empty;
                if (this.CaptionDefItems != null)
                {
                    foreach (CaptionDefItem itm in this.CaptionDefItems)
                    {
                        this.CaptionDef = this.CaptionDef + "|" + itm.CaptionStr;
                    }
                    if (this.CaptionDef != string.Empty)
                    {
                        // Only the first separator is dropped; an item with an empty CaptionStr
                        // still leaves its own separator, so items [Layer] and "" give "[Layer]|".
                        this.CaptionDef = this.CaptionDef.Substring(1);
                    }
                }
            }
            catch
            {
                bError = true;
            }
            return bError;
        }

        public bool GetCaptionDefItems()
        {
            bool bError = false;
            try
            {
                // The old list is discarded first, so an empty CaptionDef leaves CaptionDefItems
                // null. Splitting on '|' turns "[layer]|-" into a Layer item, rewritten as
                // "[Layer]", and a literal item "-".
                this.CaptionDefItems = null;
                if (this.CaptionDef != string.Empty)
                {
                    this.CaptionDefItems = new List<CaptionDefItem>();
                    string[] items = this.CaptionDef.Split(new char[] { '|' });
                    foreach (string itm in items)
                    {
                        EntityPropertyType entPrpType = this.EntityPropertyTypeByString(itm);
                        // Unrecognized pieces, including unknown bracketed names, are kept
                        // verbatim with type None.
                        if (entPrpType == EntityPropertyType.None)
                        {
                            this.CaptionDefItems.Add(new CaptionDefItem(entPrpType, itm));
                        }
                        else
                        {
                            this.CaptionDefItems.Add(new CaptionDefItem(entPrpType, "[" + entPrpType.ToString() + "]"));
                        }
                    }
                }
            }
            catch
            {
                bError = true;
            }
            return bError;
        }

        public bool GetBoolValueByPropertyType(EntityPropertyType entPrpType)
        {
            // Types without a case, including Content and every type that is not a switch, return
            // false.
            bool bValue = false;
            switch (entPrpType)
            {
                case EntityPropertyType.Visible:
                    bValue = Visible;
                    break;
                case EntityPropertyType.Layer:
                    bValue = Layer;
                    break;
                case EntityPropertyType.Color:
                    bValue = Color;
                    break;
                case EntityPropertyType.Transparency:
                    bValue = Transparency;
                    break;
                case EntityPropertyType.Linetype:
                    bValue = Linetype;
                    break;
                case EntityPropertyType.LinetypeScale:
                    bValue = LinetypeScale;
                    break;
                case EntityPropertyType.Lineweight:
                    bValue = Lineweight;
                    break;
                case EntityPropertyType.Designation:
                    bValue = Designation;
                    break;
                case EntityPropertyType.Scale:
                    bValue = Scale;
                    break;
                case EntityPropertyType.Angle:
                    bValue = Angle;
                    break;
                case EntityPropertyType.Width:
                    bValue = Width;
                    break;
                case EntityPropertyType.Closed:
                    bValue = Closed;
                    break;
            }

            return bValue;
        }

        public void SetBoolValueByPropertyType(EntityPropertyType entPrpType, bool boolValue)
        {
            // Types without a case are ignored, so Content changes only directly or through
            // SetAllEntityProperties.
            switch (entPrpType)
            {
                case EntityPropertyType.Visible:
                    Visible = boolValue;
                    break;
                case EntityPropertyType.Layer:
                    Layer = boolValue;
                    break;
                case EntityPropertyType.Color:
                    Color = boolValue;
                    break;
                case EntityPropertyType.Transparency:
                    Transparency = boolValue;
                    break;
                case EntityPropertyType.Linetype:
                    Linetype = boolValue;
                    break;
                case EntityPropertyType.LinetypeScale:
                    LinetypeScale = boolValue;
                    break;
                case EntityPropertyType.Lineweight:
                    Lineweight = boolValue;
                    break;
                case EntityPropertyType.Designation:
                    Designation = boolValue;
                    break;
                case EntityPropertyType.Scale:
                    Scale = boolValue;
                    break;
                case EntityPropertyType.Angle:
                    Angle = boolValue;
                    break;
                case EntityPropertyType.Width:
                    Width = boolValue;
                    break;
                case EntityPropertyType.Closed:
                    Closed = boolValue;
                    break;
            }
        }
    }
}
