/*
 * Adds zooming to the AutoCAD Editor. Zoom fits the current view to a box given in world
 * coordinates. ZoomExtents picks that box from the drawing's extents or limits and then calls
 * Zoom.
 */
using System;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;

namespace Belnotor.Applications.PMplus.PMplusAc
{
    public static class ExtensionMethods
    {
        /// <summary>
        /// The view's width, height and center are in display coordinates, so the world box is
        /// first moved into that system.
        /// </summary>
        public static void Zoom(this Editor ed, Extents3d ext)
        {
            if (ed == null)
                throw new ArgumentNullException("ed");
            using (ViewTableRecord view = ed.GetCurrentView())
            {
                // The product maps display coordinates to world ones by applying the view plane,
                // then the target offset, then the twist; its inverse maps world to display.
                var matrix = (Matrix3d.Rotation(-view.ViewTwist, view.ViewDirection, view.Target) *
                                        Matrix3d.Displacement(view.Target - Point3d.Origin) *
                                        Matrix3d.PlaneToWorld(view.ViewDirection)).Inverse();
                // ext is a copy of the caller's value, so the caller's extents are not changed.
                ext.TransformBy(matrix);
                // Width and height come from the transformed box. In a plan view with its target
                // at the origin, corners (0,0) and (10,4) give a 10 by 4 view centred at (5,2).
                view.Width = ext.MaxPoint.X - ext.MinPoint.X;
                view.Height = ext.MaxPoint.Y - ext.MinPoint.Y;
                view.CenterPoint = new Autodesk.AutoCAD.Geometry.Point2d(((ext.MaxPoint.X + ext.MinPoint.X) / 2.0), ((ext.MaxPoint.Y + ext.MinPoint.Y) / 2.0));
                ed.SetCurrentView(view);
            }
        }


        /// <summary>
        /// Zoom to a view window that entirely contains the model,
        /// or to the drawing limits if the model has no extents.
        /// </summary>
        /// <remarks>Returns no value.</remarks>
        public static void ZoomExtents(this Editor ed)
        {
            if (ed == null)
                throw new ArgumentNullException("ed");

            Database db = ed.Document.Database;

            // CVPORT 1 means paper space is active, so paper space extents and limits are used;
            // any other value uses model space. The value is unboxed as a short, the type this
            // variable returns.
            if (((short)Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("cvport")) == 1)
            {
                // An empty drawing has its minimum extent above its maximum, so the limits are
                // used instead.
                if (db.Pextmin.X < db.Pextmax.X)
                {
                    Zoom(ed, new Extents3d(db.Pextmin, db.Pextmax));
                }
                else
                {
                    Zoom(ed, new Extents3d(new Autodesk.AutoCAD.Geometry.Point3d(db.Plimmin.X, db.Plimmin.Y, 0), new Autodesk.AutoCAD.Geometry.Point3d(db.Plimmax.X, db.Plimmax.Y, 0)));
                }
            }
            else
            {
                if (db.Extmin.X < db.Extmax.X)
                {
                    Zoom(ed, new Extents3d(db.Extmin, db.Extmax));
                }
                else
                {
                    Zoom(ed, new Extents3d(new Autodesk.AutoCAD.Geometry.Point3d(db.Limmin.X, db.Limmin.Y, 0), new Autodesk.AutoCAD.Geometry.Point3d(db.Limmax.X, db.Limmax.Y, 0)));
                }
            }
        }
    }
}
