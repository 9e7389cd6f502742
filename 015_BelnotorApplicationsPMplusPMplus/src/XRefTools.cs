/*
 * Copies chosen model-space entities from a DWG file on disk into the active drawing's model
 * space. The source is opened as a side database, the wanted entity ids are collected, and
 * WblockCloneObjects deep-clones them into the target. CopyXrefEntitiesIntoDoc picks entities by
 * handle and returns a map from each source handle to its clone's handle. read_xref picks entities
 * by layer and reports each clone. detach_xref works on a separate file only: it resolves that
 * file's xrefs, detaches the first one whose file is missing, and saves the file back.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;

using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Windows;
using Autodesk.AutoCAD.Windows.Data;
using Autodesk.AutoCAD.Colors;

using Autodesk.AutoCAD.Runtime;
using MgdApp = Autodesk.AutoCAD.ApplicationServices.Core.Application;
using AcApp = Autodesk.AutoCAD.ApplicationServices.Application;



namespace Belnotor.Applications.PMplus.PMplusAc
{
    public class XRefTools
    {
        /// <summary>
        /// Runs CopyXrefEntitiesIntoDoc with two fixed handles and a fixed path, then shows one
        /// message per copied pair; a null result shows nothing.
        /// </summary>
        public void CopySpaceToExtDWG()
        {
            List<string> handles = new List<string>();
            handles.Add("b6");
            handles.Add("e5");

            string path = @"c:\temp\dwgs\CopyTest.dwg";
            Dictionary<string, string> targets = CopyXrefEntitiesIntoDoc(path, handles);
            if (targets != null)
            {
                foreach (KeyValuePair<string, string> kvp in targets)
                {
                    System.Windows.Forms.MessageBox.Show(kvp.Key + " => " + kvp.Value);
                }
            }
        }

        /// <summary>
        /// The result is empty when no model-space entity matches a handle, and null when any step
        /// throws, such as an unreadable file.
        /// </summary>
        public Dictionary<string, string> CopyXrefEntitiesIntoDoc(string xrefPath, List<string> xrefHandles)
        {
            Dictionary<string, string> handles = new Dictionary<string, string>();
            try
            {
                Document doc = MgdApp.DocumentManager.MdiActiveDocument;
                Editor ed = doc.Editor;
                Database db = MgdApp.DocumentManager.MdiActiveDocument.Database;

                // get modelspace ID for target database
                ObjectId targetModelSpace = SymbolUtilityServices.GetBlockModelSpaceId(db);

                // create a new database and load (but not process) the source
                // drawing
                using (Database dbSource = new Database(false, false))
                {
                    // The file is opened for reading with sharing allowed, with no codepage
                    // conversion and no password.
                    dbSource.ReadDwgFile(xrefPath, FileShare.Read, false, "");

                    // get modelspace ID for source database
                    ObjectId sourceModelSpace =
                        SymbolUtilityServices.GetBlockModelSpaceId(dbSource);

                    // open the blocktable record for the source database
                    // and copy its entities to an ObjectIdCollection
                    ObjectIdCollection sourceCollection = new ObjectIdCollection();
                    Dictionary<ObjectId, string> entityMap = new Dictionary<ObjectId, string>();

                    // The transaction is disposed without a commit; that is enough here because
                    // the objects are only opened for read.
                    using (dbSource.TransactionManager.StartTransaction())
                    {
                        BlockTableRecord modelSpace =
                            (BlockTableRecord)
                            sourceModelSpace.GetObject(OpenMode.ForRead);

                        foreach (ObjectId entId in modelSpace)
                        {

                            Entity ent = (Entity)entId.GetObject(OpenMode.ForRead);

                            // check, if handle is found
                            if (xrefHandles.Contains(ent.Handle.ToString(), StringComparer.OrdinalIgnoreCase))
                            {
                                sourceCollection.Add(entId);
                                // The map keeps the source handle text as AutoCAD formats it, so
                                // the result keys may differ in case from the strings the caller
                                // passed.
                                entityMap.Add(entId, ent.Handle.ToString());
                            }

                        }
                    }

                    // deep-clone the source entities and add them to the
                    // target database
                    if (sourceCollection.Count > 0)
                    {
                        IdMapping iMap = new IdMapping();
                        // Replace makes same-named records that come along with the entities, such
                        // as layers, overwrite the ones already in the target drawing.
                        dbSource.WblockCloneObjects(
                            sourceCollection,
                            targetModelSpace,
                            iMap,
                            DuplicateRecordCloning.Replace,
                            false
                        );

                        // The clones live in the target database, so they are opened under a
                        // transaction of that database; iMap[entId].Value is the clone's ObjectId.
                        using (db.TransactionManager.StartTransaction())
                        {
                            foreach (ObjectId entId in sourceCollection)
                            {
                                if (iMap.Contains(entId))
                                {
                                    Entity entClone = (Entity)(iMap[entId].Value).GetObject(OpenMode.ForRead);
                                    handles.Add(entityMap[entId], entClone.Handle.ToString());
                                }
                            }
                        }
                    }
                }
            }
            catch
            {
                handles = null;
            }
            return handles;
        }

        /// <summary>
        /// Clones every model-space entity on one fixed layer of a fixed file into the active
        /// drawing, shows each source-to-clone pair, and writes the counts to the command line.
        /// </summary>
        public void read_xref()
        {
            // get current drawing
            // access the drawing database
            Document doc = MgdApp.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = MgdApp.DocumentManager.MdiActiveDocument.Database;

            // get modelspace ID for target database
            ObjectId targetModelSpace =
                SymbolUtilityServices.GetBlockModelSpaceId(db);

            // get paths of external references
            string path = @"c:\temp\dwgs\CopyTest.dwg";
            using (Database dbSource = new Database(false, false))
            {
                dbSource.ReadDwgFile(path, FileShare.Read, false, "");
                ObjectId sourceModelSpace = SymbolUtilityServices.GetBlockModelSpaceId(dbSource);

                // open the blocktable record for the source database
                // and copy its entities to an ObjectIdCollection
                ObjectIdCollection sourceCollection = new ObjectIdCollection();

                using (dbSource.TransactionManager.StartTransaction())
                {
                    BlockTableRecord modelSpace =
                        (BlockTableRecord)
                        sourceModelSpace.GetObject(OpenMode.ForRead);

                    foreach (ObjectId entId in modelSpace)
                    {

                        Entity ent = (Entity)entId.GetObject(OpenMode.ForRead);

                        // take only the source file entries on layer "BA_ABWHALTUNG_KLASSE_1_LINIE"
                        if (ent.Layer == "BA_ABWHALTUNG_KLASSE_1_LINIE")
                        {
                            sourceCollection.Add(entId);

                        }
                    }
                }


                // deep-clone the source entities and add them to the
                // target database
                IdMapping iMap = new IdMapping();
                // This runs even when no entity matched, which leaves the collection empty.
                dbSource.WblockCloneObjects(
                    sourceCollection,
                    targetModelSpace,
                    iMap,
                    DuplicateRecordCloning.Replace,
                    false);


                // display message of copied entities
                int n = 0;
                // n counts source entities found in the id map, so the final message shows the
                // number selected and the number cloned.
                foreach (ObjectId entId in sourceCollection)
                {
                    if (iMap.Contains(entId))
                    {
                        n++;
                        // Each clone is opened in its own short transaction on the target
                        // database.
                        using (db.TransactionManager.StartTransaction())
                        {
                            Entity entClone = (Entity)(iMap[entId].Value).GetObject(OpenMode.ForRead);
                            System.Windows.Forms.MessageBox.Show(entId.ToString() + " => " + iMap[entId].Value + " => " + entClone.Handle.ToString());
                        }
                    }
                }
                ed.WriteMessage(
                    "\nSuccessfully: {0} => {1}",
                    sourceCollection.Count, n
                );
            }
        }

        /// <summary>
        /// Opens a fixed drawing file as a side database, resolves its xrefs, and detaches the
        /// first xref node whose file was not found. The file is saved in place only when something
        /// was detached.
        /// </summary>
        public void detach_xref()
        {
            // Get the current document and editor
            Document acDoc = Autodesk.AutoCAD.ApplicationServices.
              Application.DocumentManager.MdiActiveDocument;
            Editor acEd = acDoc.Editor;
            string sFileName = @"C:\Temp\Test.dwg";

            using (Database acDb = new Database(false, false))
            {
                // Read the DWG into a side database
                try
                {
                    // ReadWrite sharing is used because the same file may be written back by
                    // SaveAs at the end.
                    acDb.ReadDwgFile(sFileName,
                                      System.IO.FileShare.ReadWrite,
                                      false, "");
                }
                catch (System.Exception)
                {
                    acEd.WriteMessage("\nUnable to read the drawingfile.");
                    return;
                }

                bool bDetached = false;

                //Attach the xref graph to this database
                acDb.ResolveXrefs(true, false);

                // Start a transaction on the current side database
                using (Transaction Tx = acDb.TransactionManager.StartTransaction())
                {
                    // Get the graph of dependencies resulting from this root database
                    XrefGraph xg = acDb.GetHostDwgXrefGraph(true);

                    // Find the first Xref whose file was not found and detach its BlockTableRecord
                    int nNumXrefs = xg.NumNodes;

                    ObjectIdCollection originals = new ObjectIdCollection();
                    ObjectIdCollection clones = new ObjectIdCollection();

                    // The loop stops at the first node with FileNotFound, so at most one xref is
                    // detached per call.
                    for (int nCnt = 0; nCnt < nNumXrefs; nCnt++)
                    {
                        XrefGraphNode xNode = xg.GetXrefNode(nCnt);
                        string sPath = xNode.Name;

                        if (xNode.XrefStatus == XrefStatus.FileNotFound)
                        {
                            ObjectId btrId = xNode.BlockTableRecordId;
                            // The detach goes through the side database, not the open document.
                            acDb.DetachXref(btrId);
                            bDetached = true;
                            acEd.WriteMessage("\nDetached successfully");
                            break;
                        }
                    }

                    Tx.Commit();
                }

                // Saves over the file that was read, in the current DWG format.
                if (bDetached)
                    acDb.SaveAs(sFileName, DwgVersion.Current);
            }
        }
    }
}
