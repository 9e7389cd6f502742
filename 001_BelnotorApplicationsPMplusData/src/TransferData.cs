/*
 * Holds a destination DefData and an import DefData. Four private import methods pass table type
 * codes 0 to 3 to ImportData, for option, block, plotter and Vorlage data. ImportData returns
 * false whatever its arguments and reads neither field.
 */
using System.Collections.Generic;

namespace Belnotor.Applications.PMplus.Data
{
    public class TransferData
    {
        public DefData DestinationDefData;
        public DefData ImportDefData;

        private bool ImportOptionData(List<int> idList)
        {
            return this.ImportData(0, idList);
        }

        private bool ImportBlockData(List<int> idList)
        {
            return this.ImportData(1, idList);
        }

        private bool ImportPlotterData(List<int> idList)
        {
            return this.ImportData(2, idList);
        }

        private bool ImportVorlageData(List<int> idList)
        {
            return this.ImportData(3, idList);
        }

        private bool ImportData(short tabType, List<int> idList)
        {
            return false;
        }
    }
}
