using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Windows.Data;

using System;
using System.Collections.Generic;
using System.Linq;

using System.IO;
using System.Resources;

using System.Windows.Media.Imaging;
using System.Drawing;

using Belnotor.Applications.PMplus.CAD;

// add references to provide access to the
// Managed AutoCAD API
using MgdApp = Autodesk.AutoCAD.ApplicationServices.Core.Application;
using AcApp = Autodesk.AutoCAD.ApplicationServices.Application;


namespace Belnotor.Applications.PMplus.PMplusAc
{
    /// <summary>
    /// Wraps the document that is active at construction time. Later calls keep using that document
    /// even if another one becomes active.
    /// </summary>
    public class Drawing
    {
        private Document m_doc = null;
        private Database m_db = null;
        private Editor m_ed = null;

        #region constructors
        public Drawing()
        {
            m_doc = MgdApp.DocumentManager.MdiActiveDocument;
            m_db = m_doc.Database;
            m_ed = m_doc.Editor;
        }

        #endregion

        #region
        private SelectionSet SelectEntitiesByObjectTypes(string objektType)
        {
            SelectionSet selSet = null;

            TypedValue[] tvs = new TypedValue[2];
            // Group code 67 with value 0 limits the selection to model-space entities. Paper-space
            // entities carry 1.
            tvs.SetValue(new TypedValue((int)DxfCode.ViewportVisibility, 0), 0);
            tvs.SetValue(new TypedValue((int)DxfCode.Start, objektType), 1);

            SelectionFilter sf = new SelectionFilter(tvs);

            PromptSelectionResult res = m_ed.SelectAll(sf);

            // Value is null when nothing matched or the selection failed, and callers must check
            // for that.
            selSet = res.Value;

            return selSet;
        }
        #endregion

        #region
        public void GetEntities()
        {
            SelectionSet selSet = SelectEntitiesByObjectTypes("CIRCLE");

            // Start a transaction
            if (selSet != null)
            {
                // Opened only to read each entity's layer. It is never committed, which is
                // harmless for read-only access.
                using (Transaction tr = m_db.TransactionManager.StartTransaction())
                {
                    // Step through the selection and display the information
                    // for each item in it
                    foreach (ObjectId id in selSet.GetObjectIds())
                    {

                        Entity ent = (Entity)id.GetObject(OpenMode.ForRead);
                        MgdApp.ShowAlertDialog("Layer: " + ent.Layer);
                    }
                }
            }
        }
        #endregion

        /// <summary>
        /// Objekte auswählen: alle Kreise im Modellbereich
        /// </summary>
        public void FilterBlueCircleOnLayer0()
        {
            // Get the current document editor
            Editor acDocEd = Autodesk.AutoCAD.ApplicationServices.
              Application.DocumentManager.MdiActiveDocument.Editor;

            // Same model-space filter as SelectEntitiesByObjectTypes, here for all circles
            // regardless of colour or layer.
            TypedValue[] tvs = new TypedValue[2];
            tvs.SetValue(new TypedValue((int)DxfCode.ViewportVisibility, 0), 0);
            tvs.SetValue(new TypedValue((int)DxfCode.Start, "CIRCLE"), 1);

            SelectionFilter sf = new SelectionFilter(tvs);

            PromptSelectionResult res = acDocEd.SelectAll(sf);

            SelectionSet ss = res.Value;
            if (ss != null)
            {
                Autodesk.AutoCAD.ApplicationServices.Core.Application.ShowAlertDialog
                    ("Number of objects selected: " + ss.Count.ToString());
            }
            else
            {
                Autodesk.AutoCAD.ApplicationServices.Core.Application.ShowAlertDialog
                    ("Number of objects selected:" + "NIX DA!");
            }
        }

        /// <summary>
        /// specify draworder of an entity in relation to others
        /// </summary>
        /// <param name="acTrans">open transaction</param>
        /// <param name="blkTableRec">BlockTableRecord containing the entities</param>
        /// <param name="objId">entity to draworder</param>
        /// <param name="moveToBottom">true =move to bottom, false=move to top of entities in this space</param>
        private void DrawOrder(Transaction acTrans, BlockTableRecord blkTableRec, ObjectId objId, bool moveToBottom)
        {
            ObjectIdCollection objIds = new ObjectIdCollection();
            objIds.Add(objId);
            DrawOrder(acTrans, blkTableRec, objIds, moveToBottom);
        }


        /// <summary>
        /// draworder of a collection of entities in relation to others
        /// </summary>
        /// <param name="acTrans">open transaction</param>
        /// <param name="blkTableRec">BlockTableRecord containing the entities</param>
        /// <param name="objIds">ObjectIdCollection containing entities to draworder</param>
        /// <param name="moveToBottom">true =move to bottom, false=move to top of entities in this space</param>
        private void DrawOrder(Transaction acTrans, BlockTableRecord blkTableRec, ObjectIdCollection objIds, bool moveToBottom)
        {
            // Any error is swallowed, so a failed reorder leaves the draw order unchanged without
            // notice.
            try
            {
                // Make sure the block table is open for read.
                // to prevent eInvalidOpenState
                blkTableRec.DowngradeOpen();

                // Open the draw order table of the block table record for write
                DrawOrderTable drawOrdTable = (DrawOrderTable)acTrans.GetObject(blkTableRec.DrawOrderTableId, OpenMode.ForWrite);

                // Specify the order: bottom or top
                if (moveToBottom)
                    drawOrdTable.MoveToBottom(objIds);
                else
                    drawOrdTable.MoveToTop(objIds);
            }
            catch
            {
            }
        }


        #region
        public void ZoomExtNet()
        {
            // Get the current document editor
            Editor acDocEd = Autodesk.AutoCAD.ApplicationServices.
              Application.DocumentManager.MdiActiveDocument.Editor;

            // Zoom to extents
            ExtensionMethods.ZoomExtents(acDocEd);
        }
        #endregion

        /// <summary>
        /// convert BitmapSource to Image
        /// </summary>
        #region
        private System.Drawing.Image ImageSourceToGDI(System.Windows.Media.Imaging.BitmapSource src)
        {
            // Convert the BitmapSource in a GDI Image
            var memStream = new MemoryStream();
            // Re-encoding as BMP gives System.Drawing a format it can decode from the WPF bitmap.
            var encoder = new System.Windows.Media.Imaging.BmpBitmapEncoder();
            encoder.Frames.Add(BitmapFrame.Create(src));
            encoder.Save(memStream);
            memStream.Flush();
            // GDI+ needs the stream to stay open for the image's whole lifetime, so memStream is
            // not disposed here.
            return System.Drawing.Image.FromStream(memStream);
        }
        #endregion

        /// <summary>
        /// delete collection of entities by ids
        /// </summary>
        #region
        private bool DeleteEntities(ObjectIdCollection ids)
        {
            // delete objects
            bool e = false;
            // Must run inside an open transaction, because GetObject uses the top transaction. It
            // returns true when an erase failed, not on success; entities erased before the
            // failure stay erased.
            try
            {
                foreach (ObjectId id in ids)
                {
                    Entity ent = (Entity)id.GetObject(OpenMode.ForWrite);
                    ent.Erase();
                }
            }
            catch
            {
                e = true;
            }
            return e;
        }
        #endregion

        #region
        /// <summary>
        /// get objectId of Layout
        /// </summary>
        private ObjectId LayoutObjectId(string layoutName, bool setCurrent)
        {
            ObjectId targetId = ObjectId.Null;

            try
            {
                // get reference to Layoutmanager of current drawing database
                LayoutManager lm = LayoutManager.Current;

                // get if layout exists
                ObjectId id = lm.GetLayoutId(layoutName);

                // if not, create it
                if (!id.IsValid)
                {
                    // A new layout is always created under the fixed name "_tmpIcons", whatever
                    // layoutName was asked for.
                    id = lm.CreateLayout("_tmpIcons");
                }

                // set output
                targetId = id;
                // Switching to layoutName throws if that layout does not exist; the catch then
                // returns ObjectId.Null.
                if (setCurrent)
                    lm.CurrentLayout = layoutName;

            }
            catch
            {
                // ObjectId.Null tells the caller that lookup, creation or switching failed.
                targetId = ObjectId.Null;
            }
            return targetId;
        }
        #endregion

        public void DrawPl()
        {
            string blRefHandle = string.Empty;
            using (Transaction trans = m_db.TransactionManager.StartTransaction())
            {

                // The block definition is drawn first, so the entities built below can be moved
                // into it and referenced by name.
                COBlock thisBlock = new COBlock("Otto", 0.0, 0.0, 0.0);
                bool _bIsExisting = false; // look if Designation is already is drawing database blocklist
                ObjectId bId = thisBlock.Draw(trans, m_db.BlockTableId, true, ref _bIsExisting);


                // get model space of the drawing
                ObjectId btrId = SymbolUtilityServices.GetBlockModelSpaceId(m_db);
                BlockTableRecord btr = trans.GetObject(btrId, OpenMode.ForWrite) as BlockTableRecord;

                ObjectIdCollection objIds = new ObjectIdCollection();

                COLine objL = new COLine(new CadObject("0", 5), new COPoint(11.11, 22.33, 12.5), 10.0, 1.2, 0.0);
                // The line must exist before the hatch, because the hatch is given objIds, which
                // holds the line id.
                ObjectId idL = objL.Draw(trans, btr, COLine.LineShapeType.ShortenStartWhenArrowUsed);
                objIds.Add(idL);

                COHatch objH = new COHatch(new CadObject("0", 2, 127, CadObject.TransparencyMethodType.Alpha, 1.0, string.Empty), 1, "SOLID", 2.5, true, 1.25, 0.0);
                ObjectId idH = objH.Draw(trans, btr, objIds);

                // A fresh collection holds both hatch and line so that both go into the block
                // definition together.
                objIds = new ObjectIdCollection();
                objIds.Add(idH);
                objIds.Add(idL);
                thisBlock.AddEntities(trans, m_db, objIds, true);

                // generate icons
                // set the temporary icon layout current
                ObjectId viewportOwnerId = LayoutObjectId("_tmpIcons", true);
                ObjectId paperSpaceId = SymbolUtilityServices.GetBlockPaperSpaceId(m_db);

                BlockTableRecord blockTableRecord = trans.GetObject(paperSpaceId, OpenMode.ForWrite) as BlockTableRecord;

                COBlockReference objR = new COBlockReference(new CadObject(), "Otto", new COPoint(0.0, 0.0, 0.0), 1.0);
                ObjectId idR = objR.Draw(trans, blockTableRecord, m_db.BlockTableId);
                // The handle is read before the commit; handles do not change on commit, so it
                // stays valid for the export after the transaction closes.
                blRefHandle = objR.BlockRefObj.Handle.ToString();

                trans.Commit();

            }


            // save as new file
            CADApplication cadApp = new CADApplication();
            List<string> aHandles = new List<string>();
            aHandles.Add(blRefHandle);
            // The export runs outside the transaction so it sees the committed block reference.
            cadApp.ExportByHandles(@"C:\Temp\Icons\Demo", "wmf", aHandles);
        }

        /// <summary>
        /// Writes one preview per handle. An entry that fails is reported in a message box and the
        /// loop goes on with the next.
        /// </summary>
        public void DrawBlkPreviews(string fPath, List<string> blkRfs)
        {
            foreach (string s in blkRfs)
            {
                DrawBlkPreview(fPath, s);
            }

        }

        /// <summary>
        /// - saves bmp of the block thumbnail of the drawing database
        /// </summary>
        /// <param name="fPath">path to export</param>
        /// <param name="sHandle">handle of the block definition</param>
        #region
        public void DrawBlkPreview(string fPath, string sHandle)
        {
            try
            {
                using (Transaction acTrans = m_db.TransactionManager.StartTransaction())
                {

                    // get blockId by control sHandle
                    System.Windows.Forms.MessageBox.Show("*** Transf Refs: " + sHandle);
                    // The handle is parsed as hexadecimal, e.g. "1F" becomes 31.
                    long lVal = Convert.ToInt64(sHandle, 16);

                    // Get the database handle from the value
                    Handle dbHandle = new Handle(lVal);

                    // Get the corresponding object's id
                    ObjectId blkRfId = m_db.GetObjectId(false, dbHandle, 0);
                    System.Windows.Forms.MessageBox.Show(blkRfId.ToString());


                    BlockTableRecord btr = acTrans.GetObject(blkRfId, OpenMode.ForRead) as BlockTableRecord;
                    // The file is named after the block definition, e.g. a block "Otto" gives
                    // "Otto.bmp" inside fPath. An existing file of that name is overwritten.
                    string filePath = btr.Name + ".bmp";
                    filePath = Path.Combine(fPath, filePath);

                    // get ImageSource -> convert to Image -> convert to Bitmap
                    System.Windows.Media.ImageSource thumb = CMLContentSearchPreviews.GetBlockTRThumbnail(btr);
                    System.Drawing.Image loSrc = ImageSourceToGDI(thumb as System.Windows.Media.Imaging.BitmapSource);
                    System.Drawing.Bitmap preview = (Bitmap)loSrc;
                    preview.Save(filePath);
                    System.Windows.Forms.MessageBox.Show("Save bmp: " + filePath);
                    acTrans.Commit();
                }// trans
            }
            catch (System.Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(ex.Message);
            }

        }
        #endregion
    }
}
