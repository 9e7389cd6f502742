/*
 * Creates or reuses a named block definition in the drawing's block table and fills it with copies
 * of existing entities. Draw either adds a new, empty block table record named BlockName with its
 * origin at CenterX/Y/Z, or opens the existing record for write and can erase its contents.
 * AddEntities then deep-clones entity ids into that record, found again by name. Every method
 * works inside the caller's transaction. Draw, the ObjectIdCollection AddEntities and
 * GetBlockEntity catch every exception and report it as ObjectId.Null or a true return.
 */
using System.Collections.Generic;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;

namespace Belnotor.Applications.PMplus.PMplusAc
{
    public class COBlock
    {
        // Internal Objects and Helper Classes
        public BlockTableRecord BlockObj = null;

        // AutoCAD Properties
        public string BlockName = string.Empty;
        /// <summary>
        /// Origin of a new block definition; it is only used when Draw creates the record, and an
        /// existing block's origin is not changed.
        /// </summary>
        public double CenterX = 0.0;
        public double CenterY = 0.0;
        public double CenterZ = 0.0;

        public COBlock(string blockName, double centerX, double centerY, double centerZ)
        {
            BlockName = blockName;
            CenterX = centerX;
            CenterY = centerY;
            CenterZ = centerZ;
        }

        /// <summary>
        /// The center stays at 0,0,0, so a block created from this instance has its origin at the
        /// world origin.
        /// </summary>
        public COBlock(string blockName)
        {
            BlockName = blockName;
        }

        /// <summary>
        /// blockExist tells the caller whether the name was already in the table: false when this
        /// call created the record, true when it reused one. Returns the record's id, or
        /// ObjectId.Null if any step throws; blockExist may already have been set by then.
        /// </summary>
        public ObjectId Draw(Transaction acTrans, ObjectId blockTableId, bool eraseEntities, ref bool blockExist)
        {
            ObjectId idNewBlkTableRec = ObjectId.Null;
            try
            {
                BlockTable acBlkTbl = acTrans.GetObject(blockTableId, OpenMode.ForRead) as BlockTable;
                if (acBlkTbl.Has(BlockName) == false)
                {
                    blockExist = false;

                    // Create block
                    using (BlockObj = new BlockTableRecord())
                    {
                        BlockObj.Name = BlockName;
                        BlockObj.Origin = new Point3d(CenterX, CenterY, CenterZ);

                        // The table was opened for read and must be upgraded to write before a
                        // record can be added.
                        acBlkTbl.UpgradeOpen();
                        acBlkTbl.Add(BlockObj);

                        // Registers the new record with the transaction, so it is committed or
                        // rolled back with it.
                        acTrans.AddNewlyCreatedDBObject(BlockObj, true);
                    }
                    // The id is looked up by name after the add, so it is the id of the record
                    // just created.
                    idNewBlkTableRec = acBlkTbl[BlockName];
                }
                else
                {
                    idNewBlkTableRec = acBlkTbl[BlockName];
                    BlockObj = (BlockTableRecord)acTrans.GetObject(idNewBlkTableRec, OpenMode.ForWrite, false, true);
                    blockExist = true;

                    // Empties the existing definition so the caller can refill it with
                    // AddEntities.
                    if (eraseEntities)
                    {
                        foreach (ObjectId id in BlockObj)
                        {
                            Entity ent = id.GetObject(OpenMode.ForWrite) as Entity;
                            ent.Erase();
                        }
                    }
                }
            }
            catch
            {
                idNewBlkTableRec = ObjectId.Null;
            }

            return idNewBlkTableRec;
        }

        /// <summary>
        /// Collects the ObjectIds of the given entities and delegates to the id overload, which
        /// clones by id. The entities must therefore already be in the database. Like that
        /// overload, it returns true on failure.
        /// </summary>
        public bool AddEntities(Transaction acTrans, Database db, List<Entity> entities, bool eraseEntities)
        {
            ObjectIdCollection idc = new ObjectIdCollection();
            foreach (Entity ent in entities)
            {
                idc.Add(ent.ObjectId);
            }
            return AddEntities(acTrans, db, idc, eraseEntities);
        }

        /// <summary>
        /// Copies the ids into the block named BlockName, looked up fresh in db, and then
        /// optionally erases the originals. Returns true if an exception occurred, and false on
        /// success, including when no block by that name exists.
        /// </summary>
        public bool AddEntities(Transaction acTrans, Database db, ObjectIdCollection ids, bool eraseEntities)
        {
            bool hasException = false;
            try
            {
                // Add the new object to the block table record and the transaction
                ObjectId blockTableId = db.BlockTableId;
                BlockTable acBlkTbl = acTrans.GetObject(blockTableId, OpenMode.ForRead) as BlockTable;
                if (acBlkTbl.Has(BlockName))
                {
                    ObjectId idNewBlkTableRec = acBlkTbl[BlockName];
                    IdMapping acIdMap = new IdMapping();
                    // Deep clones copies the entities into the block; if the block name is missing
                    // nothing is copied and the originals are left in place.
                    db.DeepCloneObjects(ids, idNewBlkTableRec, acIdMap, false);
                }
                // Erasing depends on the block existing, so entities are only removed when they
                // had a block to be copied into.
                if (eraseEntities && acBlkTbl.Has(BlockName))
                {
                    foreach (ObjectId id in ids)
                    {
                        Entity ent = id.GetObject(OpenMode.ForWrite) as Entity;
                        ent.Erase();
                    }
                }
            }
            catch
            {
                hasException = true;
            }
            return hasException;
        }

        /// <summary>
        /// Opens the record named BlockName in the given mode and stores it in BlockObj; if the
        /// name is absent, BlockObj keeps its earlier value. Returns true only when an exception
        /// was caught.
        /// </summary>
        public bool GetBlockEntity(Transaction acTrans, Database db, OpenMode openMode)
        {
            bool hasException = false;
            try
            {
                ObjectId blockTableId = db.BlockTableId;
                BlockTable acBlkTbl = acTrans.GetObject(blockTableId, OpenMode.ForRead) as BlockTable;
                if (acBlkTbl.Has(BlockName))
                {
                    ObjectId idNewBlkTableRec = acBlkTbl[BlockName];
                    BlockObj = acTrans.GetObject(idNewBlkTableRec, openMode) as BlockTableRecord;
                }
            }
            catch
            {
                hasException = true;
            }
            return hasException;
        }
        
    }
}
