/*
 * Holds one document's name and path together with its entity items: a map from a string key to
 * the property values recorded for that entity. From these it derives the list of CAD object
 * handles the items refer to. The list is built lazily, on the first read of DocumentHandles, by
 * ExtractcadObjHandles and then cached, so EntityItems must be set before that read.
 * TransferXrefObjHandles rewrites the stored handles through a mapping but does not refresh the
 * cached list; calling ExtractcadObjHandles again rebuilds it.
 */
using System;
using System.Collections.Generic;

namespace Belnotor.Applications.PMplus.Common
{
    public class DocEntityItems
    {
        private string m_docName = string.Empty;
        private string m_docPath = string.Empty;
        /// <summary>
        /// The inner map holds one entity's property values: under CadObjHandle a handle, and under
        /// AreaLoops a Dictionary&lt;string, string&gt; keyed by boundary handle.
        /// </summary>
        private Dictionary<string, Dictionary<EntityProperties.EntityPropertyType, object>> m_entItems;
        private List<String> m_docHandles;

        public string DocumentName
        {
            get { return m_docName; }
            set { m_docName = value; }
        }

        public string DocumentPath
        {
            get { return m_docPath; }
            set { m_docPath = value; }
        }

        public List<string> DocumentHandles
        {
            get
            {
                // Null means not yet extracted; an assigned list, even an empty one, is returned
                // as it is.
                if (m_docHandles == null)
                {
                    this.ExtractcadObjHandles();
                }
                return m_docHandles;
            }
            set
            {
                m_docHandles = value;
            }
        }

        public Dictionary<string, Dictionary<EntityProperties.EntityPropertyType, object>> EntityItems
        {
            get { return m_entItems; }
            set { m_entItems = value; }
        }

        public DocEntityItems()
        {
            
        }

        public DocEntityItems(string docName, string docPath)
        {
            m_docName = docName;
            m_docPath = docPath;
        }

        public DocEntityItems(string docName, string docPath, Dictionary<string, Dictionary<EntityProperties.EntityPropertyType, object>> entItems)
        {
            m_docName = docName;
            m_docPath = docPath;
            m_entItems = entItems;
        }

        public void ExtractcadObjHandles()
        {
            // Collects distinct handles in item order: each item's CadObjHandle, skipped when
            // empty, followed by the keys of its AreaLoops. AreaLoops is read only on items that
            // also carry CadObjHandle, and an AreaLoops value of any other type makes the cast
            // throw.
            m_docHandles = new List<string>();

            // entities
            foreach (Dictionary<EntityProperties.EntityPropertyType, object> dictEnts in m_entItems.Values)
            {
                if (dictEnts.ContainsKey(EntityProperties.EntityPropertyType.CadObjHandle))
                {
                    string docHandle = dictEnts[EntityProperties.EntityPropertyType.CadObjHandle].ToString();
                    if (docHandle != string.Empty && !m_docHandles.Contains(docHandle))
                    {
                        m_docHandles.Add(docHandle);
                    }

                    // hatch boundaries
                    if (dictEnts.ContainsKey(EntityProperties.EntityPropertyType.AreaLoops))
                    {
                        foreach (string boundHandle in ((Dictionary<string, string>)dictEnts[EntityProperties.EntityPropertyType.AreaLoops]).Keys)
                        {
                            if (!m_docHandles.Contains(boundHandle))
                            {
                                m_docHandles.Add(boundHandle);
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Maps stored handles through copyRefs: a CadObjHandle found there is replaced by its
        /// mapped value, and one not found is left as it is.
        /// </summary>
        public void TransferXrefObjHandles(Dictionary<string, string> copyRefs)
        {
            // entities
            foreach (Dictionary<EntityProperties.EntityPropertyType, object> dictEnts in m_entItems.Values)
            {
                if (dictEnts.ContainsKey(EntityProperties.EntityPropertyType.CadObjHandle))
                {
                    string docHandle = dictEnts[EntityProperties.EntityPropertyType.CadObjHandle].ToString();
                    if (copyRefs.ContainsKey(docHandle))
                    {
                        dictEnts[EntityProperties.EntityPropertyType.CadObjHandle] = copyRefs[docHandle];
                    }

                    // hatch boundaries
                    if (dictEnts.ContainsKey(EntityProperties.EntityPropertyType.AreaLoops))
                    {
                        Dictionary<string, string> bounds = (Dictionary<string, string>)dictEnts[EntityProperties.EntityPropertyType.AreaLoops];
                        // AreaLoops is rebuilt rather than edited in place because its keys are
                        // being enumerated. Keys stay the original boundary handles, and values
                        // become the mapped handle, or the empty string when copyRefs has none:
                        // bounds {h1: x} with copyRefs {h1: h9} become {h1: h9}.
                        Dictionary<string, string> boundsNew = new Dictionary<string, string>();
                        foreach (string boundHandle in bounds.Keys)
                        {
                            string importBoundHandle = string.Empty;
                            if (copyRefs.ContainsKey(boundHandle))
                            {
                                importBoundHandle = copyRefs[boundHandle];
                            }
                            boundsNew.Add(boundHandle, importBoundHandle);
                        }
                        dictEnts[EntityProperties.EntityPropertyType.AreaLoops] = boundsNew;
                    }
                }
            }
        }
    }
}
