/*
 * Describes a hatch by its pattern type, name, scale, angle, elevation and associativity, read
 * from an existing Hatch or given to the constructor. Draw builds a new hatch in a block table
 * record and bounds it with one loop made from the given boundary object ids. KeyByPropertyFilter
 * builds a '#'-separated key from the selected properties.
 */
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;

namespace Belnotor.Applications.PMplus.PMplusAc
{
    public class COHatch
    {
        // Internal Objects and Helper Classes
        public Hatch HatchObj = null;
        public CadObject CadObj = null;

        // AutoCAD Properties
        public int PatternType = (int)HatchPatternType.PreDefined;
        public string PatternName = "SOLID";
        public double Scale = 1.0;
        public bool IsAssociative = true;
        public double Elevation = 0.0;
        public double Angle = 0.0;

        public COHatch(Entity entObj)
        {
            ReadProperties(entObj);
        }

        public COHatch(CadObject cadObj, int patternType, string patternName, double scale, bool isAssociative, double angle, double elevation)
        {
            CadObj = cadObj;
            PatternType = patternType;
            PatternName = patternName;
            Scale = scale;
            IsAssociative = isAssociative;
            Angle = angle;
            Elevation = elevation;
        }

        public ObjectId Draw(Transaction acTrans, BlockTableRecord blkTableRec, ObjectIdCollection ObjIds)
        {
            ObjectId objId = ObjectId.Null;
            try
            {
                HatchObj = new Hatch();
                // The hatch lies in the world XY plane, raised by Elevation.
                Vector3d vec = new Vector3d(0, 0, 1.0);
                HatchObj.Normal = vec;
                HatchObj.Elevation = Elevation;
                HatchObj.PatternScale = Scale;
                HatchPatternType pType = (HatchPatternType)PatternType;
                HatchObj.SetHatchPattern(pType, PatternName);
                HatchObj.PatternAngle = Angle;
                if (CadObj != null) CadObj.UpdateProperties(HatchObj as Entity);

                blkTableRec.AppendEntity(HatchObj);
                acTrans.AddNewlyCreatedDBObject(HatchObj, true);

                // Associativity and the boundary loop are set only after the hatch is in the
                // database, because associative loops link to other database objects.
                HatchObj.Associative = IsAssociative;
                // All ids in ObjIds form a single loop, so together they should make one closed
                // boundary.
                HatchObj.AppendLoop(HatchLoopTypes.Default, ObjIds);
                // Computes the fill geometry from the loop just added.
                HatchObj.EvaluateHatch(true);
                objId = HatchObj.ObjectId;
            }
            catch
            {
                objId = ObjectId.Null;
            }
            return objId;
        }

        /// <summary>
        /// Returns true when an exception occurred, for example when the entity is not a Hatch;
        /// CadObj is set before the cast.
        /// </summary>
        public bool ReadProperties(Entity entObj)
        {
            bool hasException = false;
            try
            {
                CadObj = new CadObject(entObj);
                HatchObj = (Hatch)entObj;
                PatternType = (int)HatchObj.PatternType;
                PatternName = HatchObj.PatternName;
                Scale = HatchObj.PatternScale;
                IsAssociative = HatchObj.Associative;
                Angle = HatchObj.PatternAngle;
                Elevation = HatchObj.Elevation;
            }
            catch
            {
                hasException = true;
            }
            return hasException;
        }

        /// <summary>
        /// For example, pattern ANSI31, scale 2 and angle 0 with Designation, Scale and Angle on
        /// add ANSI31#2#0# to the key built by CadObj.
        /// </summary>
        public string KeyByPropertyFilter(PropertyFilter prpFtr)
        {
            string keyStr = string.Empty;
            CadObj = new CadObject(HatchObj as Entity);
            keyStr = CadObj.KeyByPropertyFilter(prpFtr);

            if (prpFtr.Designation) { keyStr += PatternName + '#'; }
            else { keyStr += ".#"; }

            if (prpFtr.Scale) { keyStr += Scale.ToString() + '#'; }
            else { keyStr += ".#"; }

            if (prpFtr.Angle) { keyStr += Angle.ToString() + '#'; }
            else { keyStr += ".#"; }

            return keyStr;
        }
    }
}
