/*
 * Provides a validation method for a tblTempP14P60NI row; as written, it accepts every row.
 */
using System.Collections.Generic;
using System.Windows.Forms;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Standard.dstTempP14P60NITableAdapters;
using QUAVOLIX.Datasets.Extended;
using QUAVOLIX.Datasets.Extended.dstxTempP14P60NITableAdapters;
using QPAYE1617;

namespace OBROTOR
{
    public class clsTempP14P60NIValidate
    {
        public bool ValidateTempP14P60NI(dstTempP14P60NI.tblTempP14P60NIRow vdrTempP14P60NI, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // The result is always true and no messages are added, so the row is never read and
            // callers never see a rejection.
            bool blnRetMethod = true;

            return blnRetMethod;
        }
    }
}
