using System.Collections.Generic;

namespace Belnotor.Applications.PMplus.DataQuery
{
    /// <summary>
    /// One saved query of PMplusQueryData.xml: its config (inline or by ConfigId), its view and
    /// filter fields and the result of the last run (0 = done, 1 = failed).
    /// </summary>
    class QueryItem
    {
        public int Id = -1;
        public int ConfigId = -1;
        public ConfigItem Config = null;
        public List<FieldItem> FieldItems = new List<FieldItem>();
        public int Result = 0;
    }
}
