/*
 * Holds a 3D coordinate that Draw turns into a DBPoint entity. It also serves as a plain
 * coordinate value for other classes, such as the center of a block reference or the points of a
 * line. Only the Entity constructor and ReadProperties link it to an existing DBPoint.
 */
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;

namespace Belnotor.Applications.PMplus.PMplusAc
{
    public class COPoint
    {
        // Internal Objects and Helper Classes
        public DBPoint PointObj = null;
        public CadObject CadObj = null;

        // AutoCAD Properties
        public double X = 0;
        public double Y = 0;
        public double Z = 0;

        public COPoint(Entity entObj)
        {
            ReadProperties(entObj);
        }

        public COPoint(CadObject cadObj, double x, double y, double z)
        {
            CadObj = cadObj;
            X = x;
            Y = y;
            Z = z;
        }

        public COPoint(double x, double y, double z)
        {
            X = x;
            Y = y;
            Z = z;
        }

        /// <summary>
        /// Z stays 0.
        /// </summary>
        public COPoint(double x, double y)
        {
            X = x;
            Y = y;
        }

        /// <summary>
        /// Returns the new point's id, or ObjectId.Null if any step throws.
        /// </summary>
        public ObjectId Draw(Transaction acTrans, BlockTableRecord blkTableRec)
        {
            ObjectId objId = ObjectId.Null;
            try
            {
                Point3d pnt = new Point3d(X, Y, Z);
                PointObj = new DBPoint(pnt);
                if (CadObj != null) CadObj.UpdateProperties(PointObj as Entity);

                blkTableRec.AppendEntity(PointObj);
                acTrans.AddNewlyCreatedDBObject(PointObj, true);
                objId = PointObj.ObjectId;
            }
            catch
            {
                objId = ObjectId.Null;
            }
            return objId;
        }

        /// <summary>
        /// Returns true on exception, for example when the entity is not a DBPoint; CadObj is set
        /// before the cast.
        /// </summary>
        public bool ReadProperties(Entity entObj)
        {
            bool hasException = false;
            try
            {
                CadObj = new CadObject(entObj);
                PointObj = (DBPoint)entObj;
                X = PointObj.Position.X;
                Y = PointObj.Position.Y;
                Z = PointObj.Position.Z;
            }
            catch
            {
                hasException = true;
            }
            return hasException;
        }
    }
}
