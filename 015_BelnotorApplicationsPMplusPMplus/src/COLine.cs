/*
 * Models a straight, angled or rectangular polyline and reads basic facts back from existing line
 * entities. Draw always creates a lightweight Polyline flat in the XY plane. It takes the vertices
 * from StartPoint, EndPoint, Location, Width and Height according to the shape, ignores the Z
 * coordinates, and records whether the result is closed. ReadProperties accepts Line, Polyline2d
 * and Polyline3d and fills the object type, GlobalWidth and the closed flag. KeyByPropertyFilter
 * then writes these into a '#'-separated key.
 */
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;

namespace Belnotor.Applications.PMplus.PMplusAc
{
    public class COLine
    {
        /// <summary>
        /// Kind of entity found by ReadProperties, exposed through TypeLineObj.
        /// </summary>
        public enum LineObjectType : byte
        {
            Line = 0,
            Polyline2d = 1,
            Polyline3d = 2
        }

        /// <summary>
        /// Shape built by Draw: two points, three points with the corner at Location, or a closed
        /// four-corner box.
        /// </summary>
        public enum LineShapeType : byte
        {
            Line,
            Angle,
            Rectangle
        }

        // Internal Objects and Helper Classes
        public Polyline PolylineObj = null;
        public CadObject CadObj = null;
        /// <summary>
        /// Entity read by the Entity constructor or ReadProperties; KeyByPropertyFilter builds its
        /// key from it.
        /// </summary>
        public Entity EntObj = null;

        // AutoCAD Properties
        public double Height = 1.0;
        public double Width = 1.0;
        public double GlobalWidth = 0.0;
        
        public COPoint Location = new COPoint(0,0,0);
        /// <summary>
        /// The default end points give a line one unit long along X, centred on the origin.
        /// </summary>
        public COPoint StartPoint = new COPoint(-0.5, 0, 0);
        public COPoint EndPoint = new COPoint(0.5, 0, 0);

        // internal Properties
        private LineObjectType m_lineObjType = LineObjectType.Polyline2d;
        private bool m_closed = false;

        public COLine(Entity entObj)
        {
            EntObj = entObj;
            ReadProperties(entObj);
        }

        /// <summary>
        /// For rectangles: location is the first corner, and width and height give the extent; the
        /// end points keep their defaults.
        /// </summary>
        public COLine(CadObject cadObj, COPoint location , double width, double height,  double globalWidth)
        {
            CadObj = cadObj;
            Height = height;
            Width = width;
            GlobalWidth = globalWidth;

            Location = location;
        }

        /// <summary>
        /// For the Angle shape: location is the corner between startPoint and endPoint.
        /// </summary>
        public COLine(CadObject cadObj, COPoint location ,COPoint startPoint, COPoint endPoint, double globalWidth)
        {
            CadObj = cadObj;
            GlobalWidth = globalWidth;

            Location = location;
            StartPoint = startPoint;
            EndPoint = endPoint;
        }

        /// <summary>
        /// Location stays at the origin, so this constructor suits the Line shape.
        /// </summary>
        public COLine(CadObject cadObj, COPoint startPoint, COPoint endPoint, double globalWidth)
        {
            CadObj = cadObj;
            GlobalWidth = globalWidth;

            StartPoint = startPoint;
            EndPoint = endPoint;
        }

        public LineObjectType TypeLineObj
        {
            get { return m_lineObjType; }
        }

        public bool Closed
        {
            get { return m_closed; }
        }

        public ObjectId Draw(Transaction acTrans, BlockTableRecord blkTableRec)
        {
            return Draw(acTrans, blkTableRec, LineShapeType.Line);
        }

        /// <summary>
        /// Returns the new polyline's id, or ObjectId.Null if any step throws.
        /// </summary>
        public ObjectId Draw(Transaction acTrans, BlockTableRecord blkTableRec, LineShapeType lineShape)
        {
            ObjectId objId = ObjectId.Null;
            try
            {
                switch (lineShape)
	            {
                    case LineShapeType.Line:
                        PolylineObj = new Polyline(2);
                        PolylineObj.Normal = Autodesk.AutoCAD.Geometry.Vector3d.ZAxis;
                        PolylineObj.AddVertexAt(0, new Point2d(StartPoint.X, StartPoint.Y), 0, 0, 0);
                        PolylineObj.AddVertexAt(1, new Point2d(EndPoint.X, EndPoint.Y), 0, 0, 0);
                        m_closed = false;
                        break;
                    case LineShapeType.Angle:
                        PolylineObj = new Polyline(3);
                        PolylineObj.Normal = Autodesk.AutoCAD.Geometry.Vector3d.ZAxis;
                        PolylineObj.AddVertexAt(0, new Point2d(StartPoint.X, StartPoint.Y), 0, 0, 0);
                        // Location is the middle vertex, so the polyline bends there.
                        PolylineObj.AddVertexAt(1, new Point2d(Location.X, Location.Y), 0, 0, 0);
                        PolylineObj.AddVertexAt(2, new Point2d(EndPoint.X, EndPoint.Y), 0, 0, 0);
                        m_closed = false;
                        break;
                    case LineShapeType.Rectangle:
                        PolylineObj = new Polyline(4);
                        PolylineObj.Normal = Autodesk.AutoCAD.Geometry.Vector3d.ZAxis;
                        // Corners go up, across and down from Location. With Location 0,0, Width 2
                        // and Height 1, the vertices are (0,0), (0,1), (2,1) and (2,0).
                        PolylineObj.AddVertexAt(0, new Point2d(Location.X, Location.Y), 0, 0, 0);
                        PolylineObj.AddVertexAt(1, new Point2d(Location.X, Location.Y + Height), 0, 0, 0);
                        PolylineObj.AddVertexAt(2, new Point2d(Location.X + Width, Location.Y + Height), 0, 0, 0);
                        PolylineObj.AddVertexAt(3, new Point2d(Location.X + Width, Location.Y), 0, 0, 0);
                        PolylineObj.Closed = true;
                        m_closed = true;
                        break;
	            }

                if (CadObj != null) CadObj.UpdateProperties(PolylineObj as Entity);
                // Constant width is set after UpdateProperties and applies to every segment.
                PolylineObj.ConstantWidth = GlobalWidth;

                blkTableRec.AppendEntity(PolylineObj);
                acTrans.AddNewlyCreatedDBObject(PolylineObj, true);
                objId = PolylineObj.ObjectId;
            }
            catch
            {
                objId = ObjectId.Null;
            }
            return objId;
        }

        public bool ReadProperties(Entity entObj)
        {
            bool hasException = false;
            try
            {
                EntObj = entObj;
                CadObj = new CadObject(entObj);
                // These are exact type checks, so derived types do not match. A lightweight
                // Polyline, the kind Draw creates, matches no branch, and the type, width and
                // closed flag keep their current values.
                if (entObj.GetType() == typeof(Line))
                {
                    m_lineObjType = LineObjectType.Line;
                    Line line = (Line)entObj;
                    // A Line has no width, so the width is recorded as 0.
                    GlobalWidth = 0;
                    m_closed = false;
                }
                else if(entObj.GetType() == typeof(Polyline2d))
                {
                    m_lineObjType = LineObjectType.Polyline2d;
                    Polyline2d polyline = (Polyline2d)entObj;
                    GlobalWidth = polyline.ConstantWidth;
                    m_closed = polyline.Closed;
                }
                else if (entObj.GetType() == typeof(Polyline3d))
                {
                    m_lineObjType = LineObjectType.Polyline3d;
                    Polyline3d polyline = (Polyline3d)entObj;
                    // Polyline3d has no width, so the width is recorded as 0.
                    GlobalWidth = 0;
                    m_closed = polyline.Closed;
                }
            }
            catch
            {
                hasException = true;
            }
            return hasException;
        }

        /// <summary>
        /// For example, GlobalWidth 0.5 on a closed entity with the Width and Closed flags on adds
        /// 0.5#1# to the key built by CadObj; with both flags off it adds .#.#.
        /// </summary>
        public string KeyByPropertyFilter(PropertyFilter prpFtr)
        {
            string keyStr = string.Empty;
            CadObj = new CadObject(EntObj);
            keyStr = CadObj.KeyByPropertyFilter(prpFtr);

            if (prpFtr.Width) { keyStr += GlobalWidth.ToString() + '#'; }
            else { keyStr += ".#"; }

            if (prpFtr.Closed) { if (m_closed) keyStr += "1#"; else keyStr += "0#"; }
            else { keyStr += ".#"; }
            
            return keyStr;
        }
    }
}
