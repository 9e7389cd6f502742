/*
 * Represents a block reference as plain fields: block name, insertion point, per-axis scale and
 * rotation. An instance is filled either by reading an existing BlockReference or from constructor
 * values. Draw then inserts a new reference into a given block table record inside the caller's
 * transaction. KeyByPropertyFilter turns the fields selected by a PropertyFilter into a text key
 * made of '#'-ended sections.
 */
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;

namespace Belnotor.Applications.PMplus.PMplusAc
{
    public class COBlockReference
    {
        // Internal Objects and Helper Classes
        public BlockReference BlockRefObj = null;
        /// <summary>
        /// Optional; when it is set, Draw applies its properties to the new reference.
        /// </summary>
        public CadObject CadObj = null;

        // AutoCAD Properties
        public string BlockName = string.Empty;
        public COPoint Center = new COPoint(0, 0, 0);
        public double ScaleX = 1;
        public double ScaleY = 1;
        public double ScaleZ = 1;
        /// <summary>
        /// Rotation about the insertion point, passed straight to BlockReference.Rotation, which
        /// takes radians.
        /// </summary>
        public double Angle = 0;

        /// <summary>
        /// The result of ReadProperties is ignored here. If the entity is not a BlockReference,
        /// CadObj is set but the other fields keep their defaults.
        /// </summary>
        public COBlockReference(Entity entObj)
        {
            ReadProperties(entObj);
        }

        public COBlockReference(CadObject cadObj, string blockName, COPoint center, double scaleX, double scaleY, double scaleZ, double angle)
        {
            CadObj = cadObj;
            BlockName = blockName;
            Center = center;
            ScaleX = scaleX;
            ScaleY = scaleY;
            ScaleZ = scaleZ;
            Angle = angle;
        }

        /// <summary>
        /// One uniform factor is used for all three axes, and Angle stays 0.
        /// </summary>
        public COBlockReference(CadObject cadObj, string blockName, COPoint center, double scale)
        {
            CadObj = cadObj;
            BlockName = blockName;
            Center = center;
            ScaleX = scale;
            ScaleY = scale;
            ScaleZ = scale;
        }

        public COBlockReference(CadObject cadObj, string blockName)
        {
            CadObj = cadObj;
            BlockName = blockName;
        }

        /// <summary>
        /// Looks BlockName up in the table at blockTableId, so the block definition must already
        /// exist. Any exception, a missing name included, returns ObjectId.Null.
        /// </summary>
        public ObjectId Draw(Transaction acTrans, BlockTableRecord blkTableRec, ObjectId blockTableId)
        {
            ObjectId objId = ObjectId.Null;
            try
            {
                Point3d blkCt = new Point3d(Center.X, Center.Y, Center.Z);

                BlockTable bt = acTrans.GetObject(blockTableId, OpenMode.ForRead) as BlockTable;

                BlockRefObj = new BlockReference(blkCt, (ObjectId)bt[BlockName]);
                BlockRefObj.ScaleFactors = new Scale3d(ScaleX, ScaleY, ScaleZ);
                BlockRefObj.Rotation = Angle;
                // Applied before appending, so the reference enters the database with these
                // properties.
                if (CadObj != null) CadObj.UpdateProperties(BlockRefObj as Entity);

                blkTableRec.AppendEntity(BlockRefObj);
                acTrans.AddNewlyCreatedDBObject(BlockRefObj, true);
                objId = BlockRefObj.ObjectId;
            }
            catch
            {
                objId = ObjectId.Null;
            }
            return objId;
        }

        /// <summary>
        /// Returns true on exception, for example when the entity is not a BlockReference.
        /// </summary>
        public bool ReadProperties(Entity entObj)
        {
            bool hasException = false;
            try
            {
                CadObj = new CadObject(entObj);
                BlockRefObj = (BlockReference)entObj;
                BlockName = BlockRefObj.Name;
                Center = new COPoint(BlockRefObj.Position.X, BlockRefObj.Position.Y, BlockRefObj.Position.Z);
                ScaleX = BlockRefObj.ScaleFactors.X;
                ScaleY = BlockRefObj.ScaleFactors.Y;
                ScaleZ = BlockRefObj.ScaleFactors.Z;
                Angle = BlockRefObj.Rotation;
            }
            catch
            {
                hasException = true;
            }
            return hasException;
        }

        /// <summary>
        /// Rebuilds CadObj from BlockRefObj, which is set by ReadProperties or Draw. It then
        /// appends one '#'-ended section per filter flag, using '.' when the flag is off. For
        /// example, name DOOR, scale 1,1,1 and angle 0 with all flags on add DOOR#1_1_1#0# to the
        /// common key.
        /// </summary>
        public string KeyByPropertyFilter(PropertyFilter prpFtr)
        {
            string keyStr = string.Empty;
            CadObj = new CadObject(BlockRefObj as Entity);
            keyStr = CadObj.KeyByPropertyFilter(prpFtr);

            if (prpFtr.Designation) { keyStr += BlockName + '#'; }
            else { keyStr += ".#"; }

            if (prpFtr.Scale) { keyStr += ScaleX.ToString() + '_' + ScaleY.ToString() + '_' + ScaleZ.ToString() + '#'; }
            else { keyStr += ".#"; }

            if (prpFtr.Angle) { keyStr += Angle.ToString() + '#'; }
            else { keyStr += ".#"; }
            return keyStr;
        }

    }
}
