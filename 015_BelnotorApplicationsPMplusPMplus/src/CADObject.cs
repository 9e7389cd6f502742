/*
 * CadObject keeps a detached copy of an AutoCAD entity's display properties: visibility, layer,
 * colour index, transparency, linetype, linetype scale and lineweight. ReadProperties fills the
 * fields from an entity, and UpdateProperties writes them back onto an entity the caller has
 * opened for write. Transparency is held as a method plus an alpha byte, and three private helpers
 * convert that pair to an AutoCAD Transparency object and to and from a percent string.
 * KeyByPropertyFilter joins the entity's type name with the fields a PropertyFilter switches on
 * into a '#'-separated string, so entities with equal selected properties get equal keys.
 */
using Autodesk.AutoCAD.Colors;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using System;

namespace Belnotor.Applications.PMplus.PMplusAc
{
    /// <summary>
    /// Switches for KeyByPropertyFilter: Visible, Layer, Color, Transparency, Linetype,
    /// LinetypeScale and Lineweight decide whether the matching value or a "." placeholder goes
    /// into the key.
    /// </summary>
    public class PropertyFilter
    {
        public bool Visible = false;
        public bool Layer = true;
        public bool Color = true;
        public bool Transparency = false;
        public bool Linetype = true;
        public bool LinetypeScale = true;
        public bool Lineweight = false;
        public bool Designation = true;
        public bool Scale = true;
        public bool Angle = true;
        public bool Width = true;
        public bool Closed = true;
    }


    public class CadObject
    {
        #region
        /// <summary>
        /// With Alpha the actual level is in COTransparencyValue, where 255 maps to 0 percent in
        /// TransparencyString and 0 maps to 100 percent.
        /// </summary>
        public enum TransparencyMethodType : byte
        {
            ByLayer = 0,
            ByBlock = 1,
            Alpha = 2
        }

        public CadObject() { }

        /// <summary>
        /// Fields read before any exception in ReadProperties hold the entity's values, and the
        /// rest keep their field defaults.
        /// </summary>
        public CadObject(Entity entObj)
        {
            EntObj = entObj;
            ReadProperties(entObj);
        }
        /// <summary>
        /// These constructors leave EntObj null, so KeyByPropertyFilter can only be called after
        /// ReadProperties or UpdateProperties has set it.
        /// </summary>
        public CadObject(string layer, int colorIndex)
        {
            COLayer = layer;
            COColorIndex = colorIndex;
        }

        public CadObject(string layer, int colorIndex, double linetypeScale, string linetype)
        {
            COLayer = layer;
            COColorIndex = colorIndex;
            COLinetypeScale = linetypeScale;
            COLinetype = linetype;
        }

        public CadObject(string layer, int colorIndex, double linetypeScale, string linetype, int linesWeight)
        {
            COLayer = layer;
            COColorIndex = colorIndex;
            COLinetypeScale = linetypeScale;
            COLinetype = linetype;
            COLinesWeight = linesWeight;
        }

        public CadObject(string layer, int colorIndex, int linesWeight)
        {
            COLayer = layer;
            COColorIndex = colorIndex;
            COLinesWeight = linesWeight;
        }
        public CadObject(string layer, int colorIndex,
                            byte transparencyValue,
                            TransparencyMethodType transparencyMethod,
                            double linetypeScale, string linetype)
        {
            COLayer = layer;
            COColorIndex = colorIndex;
            COTransparencyValue = transparencyValue;
            COTransparencyMethod = transparencyMethod;
            COLinetypeScale = linetypeScale;
            COLinetype = linetype;
        }

        public CadObject(string layer, int colorIndex,
                   byte transparencyValue,
                   TransparencyMethodType transparencyMethod,
                   double linetypeScale, string linetype,
                   int linesWeight)
        {
            COLayer = layer;
            COColorIndex = colorIndex;
            COTransparencyValue = transparencyValue;
            COTransparencyMethod = transparencyMethod;
            COLinetypeScale = linetypeScale;
            COLinetype = linetype;
            COLinesWeight = linesWeight;
        }

        

        /// <summary>
        /// Only the Alpha case uses COTransparencyValue; ByLayer, ByBlock and any unknown byte
        /// value all give a ByLayer transparency.
        /// </summary>
        private Autodesk.AutoCAD.Colors.Transparency TransparencyByType()
        {
            Autodesk.AutoCAD.Colors.Transparency trans = new Autodesk.AutoCAD.Colors.Transparency(TransparencyMethod.ByLayer);
            switch (COTransparencyMethod)
            {
                case TransparencyMethodType.ByLayer:
                    trans = new Autodesk.AutoCAD.Colors.Transparency(TransparencyMethod.ByLayer);
                    break;

                case TransparencyMethodType.ByBlock:
                    trans = new Autodesk.AutoCAD.Colors.Transparency(TransparencyMethod.ByBlock);
                    break;

                case TransparencyMethodType.Alpha:
                    trans = new Autodesk.AutoCAD.Colors.Transparency(COTransparencyValue);
                    break;

                default:
                    trans = new Autodesk.AutoCAD.Colors.Transparency(TransparencyMethod.ByLayer);
                    break;
            }
            return trans;
        }

        /// <summary>
        /// Matches "ByLayer" and "ByBlock" in any letter case, and reads anything else as a
        /// transparency percent.
        /// </summary>
        private void TransparencyByString(string transparencyString)
        {
            string transStr = transparencyString.ToUpper();
            switch (transStr)
            {
                case "BYLAYER":
                    COTransparencyMethod = TransparencyMethodType.ByLayer;
                    break;

                case "BYBLOCK":
                    COTransparencyMethod = TransparencyMethodType.ByBlock;
                    break;

                default:        // calculate alpha value
                    COTransparencyMethod = TransparencyMethodType.Alpha;
                    try
                    {
                        int trnsInt = Convert.ToInt32(transStr);
                        // Integer arithmetic runs before the conversion to double, so "50" gives
                        // 255 * 50 / 100 = 12750 / 100 = 127; "0" gives 255 and "100" gives 0.
                        double trPercent = 255 * (100 - trnsInt) / 100;
                        COTransparencyValue = (byte)trPercent;
                    }
                    catch
                    {
                        // Text that is not a whole number, such as "abc", keeps the Alpha method
                        // with value 255, which TransparencyString reports as "0".
                        COTransparencyValue = 255;
                    }
                    break;
            }
        }

        /// <summary>
        /// Inverts TransparencyByString and truncates the result: alpha 127 gives (1 - 127/255) *
        /// 100 = 50.196, so "50". Alpha 178 (from "30") gives 30.196, so "30", which means whole
        /// percents survive a round trip.
        /// </summary>
        private string TransparencyString()
        {
            string transpStr = "ByLayer";
            switch (COTransparencyMethod)
            {
                case TransparencyMethodType.ByLayer:
                    transpStr = "ByLayer";
                    break;

                case TransparencyMethodType.ByBlock:
                    transpStr = "ByBlock";
                    break;

                case TransparencyMethodType.Alpha:
                    double transpPercent = Convert.ToDouble(COTransparencyValue);
                    transpPercent = (1 - (transpPercent / 255)) * 100;
                    int transpInt = (int)transpPercent;
                    transpStr = transpInt.ToString();
                    break;

                default:
                    transpStr = "ByLayer";
                    break;
            }
            return transpStr;
        }

        /// <summary>
        /// Reading formats the current method and alpha, and writing parses the text, so the setter
        /// can change COTransparencyMethod as well as COTransparencyValue.
        /// </summary>
        public string TransparenyString
        {
            get { return TransparencyString(); }
            set { TransparencyByString(value); }
        }

        /// <summary>
        /// With a default PropertyFilter and a Line on layer "0", colour 7, linetype "Continuous"
        /// and scale 1, the key is "Line#.#0#7#.#Continuous#1#.#". The switched-off Visible,
        /// Transparency and Lineweight each write ".".
        /// </summary>
        public string KeyByPropertyFilter(PropertyFilter prpFtr)
        {
            string trnsStr = TransparencyString();
            string key = EntObj.GetType().Name + "#";
            if (prpFtr.Visible)
            {
                // An invisible entity writes ".", the same as when Visible is switched off, so
                // only visible entities stand out when the switch is on.
                if (COVisible)
                    key = key + "1#";
                else
                    key = key + ".#";
            }
            else
            {
                key = key + ".#";
            }
            if (prpFtr.Layer)
            {
                key = key + COLayer + "#";
            }
            else
            {
                key = key + ".#";
            }
            if (prpFtr.Color)
            {
                key = key + COColorIndex.ToString() + "#";
            }
            else
            {
                key = key + ".#";
            }
            if (prpFtr.Transparency)
            {
                key = key + trnsStr + "#";
            }
            else
            {
                key = key + ".#";
            }
            if (prpFtr.Linetype)
            {
                key = key + COLinetype + "#";
            }
            else
            {
                key = key + ".#";
            }
            if (prpFtr.LinetypeScale)
            {
                // ToString follows the current culture, so a scale of 1.5 may appear as "1,5".
                key = key + COLinetypeScale.ToString() + "#";
            }
            else
            {
                key = key + ".#";
            }
            if (prpFtr.Lineweight)
            {
                key = key + COLinesWeight.ToString() + "#";
            }
            else
            {
                key = key + ".#";
            }
            return key;
        }

        /// <summary>
        /// Returns false when every property was read and true when an exception was caught.
        /// Assignments run in order, so fields before the failing read are already overwritten.
        /// </summary>
        public bool ReadProperties(Entity entObj)
        {
            bool isOk = false;
            try
            {
                EntObj = entObj;
                COVisible = entObj.Visible;
                COLayer = entObj.Layer;
                COColorIndex = entObj.ColorIndex;
                COLinetypeScale = entObj.LinetypeScale;

                // Resetting first keeps a ByLayer or ByBlock entity from carrying over an alpha
                // left by an earlier read.
                COTransparencyValue = 255;
                COTransparencyMethod = TransparencyMethodType.ByLayer;
                if (entObj.Transparency.IsByLayer)
                    COTransparencyMethod = TransparencyMethodType.ByLayer;
                else if (entObj.Transparency.IsByBlock)
                    COTransparencyMethod = TransparencyMethodType.ByBlock;
                else
                {
                    COTransparencyMethod = TransparencyMethodType.Alpha;
                    COTransparencyValue = entObj.Transparency.Alpha;
                }

                // The LineWeight enum is stored as its int value, and UpdateProperties casts it
                // back the same way.
                COLinesWeight = (int)entObj.LineWeight;
                COLinetype = entObj.Linetype;

            }
            catch
            {
                isOk = true;
            }
            return isOk;
        }

        /// <summary>
        /// The entity must be open for write in the caller's transaction. The result is true when
        /// an exception was caught; otherwise it is SetLinetypeByName's result.
        /// </summary>
        public bool UpdateProperties(Entity entObj)
        {
            bool isOk = false;
            try
            {
                EntObj = entObj;
                entObj.Visible = COVisible;
                entObj.Layer = COLayer;
                entObj.ColorIndex = COColorIndex;
                entObj.LinetypeScale = COLinetypeScale;
                entObj.Transparency = TransparencyByType();
                entObj.LineWeight = (LineWeight)COLinesWeight;
                // The linetype is set last and inside its own try block, so a name that cannot be
                // assigned does not undo the properties already written.
                isOk = SetLinetypeByName(entObj);
            }
            catch
            {
                isOk = true;
            }
            return isOk;
        }

        private bool SetLinetypeByName(Entity entObj)
        {
            bool isOk = false;
            try
            {

                // An empty name means no linetype was recorded, and the entity then keeps its
                // current linetype.
                if (COLinetype != string.Empty)
                    entObj.Linetype = COLinetype;
            }
            catch
            {
                isOk = true;
            }
            return isOk;
        }

        #endregion
        /// <summary>
        /// Left at 0 unless set; in AutoCAD colour index 0 is ByBlock.
        /// </summary>
        public int COColorIndex;

        public Entity EntObj = null; // is only a reference to the entity in the source or target drawing
        public bool COVisible = true;

        public string COLayer = "0";
        public byte COTransparencyValue = 255;
        public TransparencyMethodType COTransparencyMethod = TransparencyMethodType.ByLayer;
        public double COLinetypeScale = 1.0;
        public string COLinetype = string.Empty;
        /// <summary>
        /// -1 cast to LineWeight is LineWeight.ByLayer.
        /// </summary>
        public int COLinesWeight = -1;
    }
}
