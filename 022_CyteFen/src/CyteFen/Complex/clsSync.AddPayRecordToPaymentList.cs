/*
 * Builds one nested pay record for the web API from a single portal pay view row and appends it to
 * a caller-owned list. The pay header is converted from the row first. Then each of ten child
 * categories (addition/deduction, AEO, holiday, NI, pension fund, SAP, shared PL, sick, SMP, SPP)
 * is fetched by the pay's key into its own typed table, converted to a list and attached to the
 * aggregate. NI rows take an extra step: their band columns are serialized to XML and stored,
 * encoded, on each converted NI object. That step reads the NI table by position, so it has to run
 * before the table is cleared.
 */
using System.Collections.Generic;
using System.Data;
using BRASAVEL;
using BRASAVEL.Classes;
using DORVAVO.Datasets.Extended;
using System.Xml;
using System.Xml.Serialization;
using System.IO;
using System.Web;

namespace CyteFen.Complex
{
    public partial class clsSync
    {
        #region Private Functions
            /// <summary>
            /// Assembles a PayComplete for drPay and adds it to rlsPayComplex. The header comes
            /// from drPay itself, and every child list is loaded with drPay.lngPKPay as the lookup
            /// key. Categories whose fetch returns false leave their PayComplete property
            /// untouched. The result is appended exactly once per call, whatever the fetches
            /// return. The list is passed by ref but only has Add called on it, so the caller's
            /// list must already exist.
            /// </summary>
            private void AddPayRecordToPaymentList(dstxPortalPay.vwPortalPayRow drPay, ref List<BRASAVEL.Classes.WebAPI.Complex.PayComplete> rlsPayComplex)
            {
                // Each helper below fetches the rows of one category for a pay key into a typed
                // table passed by ref, and reports by its bool result whether the table should be
                // converted.
                clsPortalPayAdditionDeduction objAdditionDeduction = 
                    new clsPortalPayAdditionDeduction();
                clsPortalPayAEO objAEO =
                    new clsPortalPayAEO();
                clsPortalPayHoliday objHoliday =
                    new clsPortalPayHoliday();
                clsPortalPaySAP objSAP =
                    new clsPortalPaySAP();
                clsPortalPaySMP objSMP =
                    new clsPortalPaySMP();
                clsPortalPayNI objNI =
                    new clsPortalPayNI();
                clsPortalPayPensionFund objPensionFund =
                    new clsPortalPayPensionFund();
                clsPortalPaySPP objSPP =
                    new clsPortalPaySPP();
                clsPortalPaySharedPL objSharedPL =
                    new clsPortalPaySharedPL();
                clsPortalPaySick objSick =
                    new clsPortalPaySick();

                BRASAVEL.Classes.WebAPI.Standard.Pay objPay =
                    new BRASAVEL.Classes.WebAPI.Standard.Pay();

                // These typed tables receive the fetched rows. Each is cleared after its category
                // is converted.
                DORVAVO.Datasets.Extended.dstxPortalPayAdditionDeduction.vwPortalPayAdditionDeductionDataTable dtAdditionDeduction =
                    new dstxPortalPayAdditionDeduction.vwPortalPayAdditionDeductionDataTable();
                DORVAVO.Datasets.Extended.dstxPortalPayAEO.vwPortalPayAEODataTable dtAEO =
                    new dstxPortalPayAEO.vwPortalPayAEODataTable();
                DORVAVO.Datasets.Extended.dstxPortalPayHoliday.vwPortalPayHolidayDataTable dtHoliday =
                    new dstxPortalPayHoliday.vwPortalPayHolidayDataTable();
                DORVAVO.Datasets.Extended.dstxPortalPaySAP.vwPortalPaySAPDataTable dtSAP =
                    new dstxPortalPaySAP.vwPortalPaySAPDataTable();
                DORVAVO.Datasets.Extended.dstxPortalPaySMP.vwPortalPaySMPDataTable dtSMP =
                    new dstxPortalPaySMP.vwPortalPaySMPDataTable();
                DORVAVO.Datasets.Extended.dstxPortalPayNI.vwPortalPayNIDataTable dtNI =
                    new dstxPortalPayNI.vwPortalPayNIDataTable();
                DORVAVO.Datasets.Extended.dstxPortalPayPensionFund.vwPortalPayPensionFundDataTable dtPensionFund =
                    new dstxPortalPayPensionFund.vwPortalPayPensionFundDataTable();
                DORVAVO.Datasets.Extended.dstxPortalPaySPP.vwPortalPaySPPDataTable dtSPP =
                    new dstxPortalPaySPP.vwPortalPaySPPDataTable();
                DORVAVO.Datasets.Extended.dstxPortalPaySharedPL.vwPortalPaySharedPLDataTable dtSharedPL =
                    new dstxPortalPaySharedPL.vwPortalPaySharedPLDataTable();
                DORVAVO.Datasets.Extended.dstxPortalPaySick.vwPortalPaySickDataTable dtSick =
                    new dstxPortalPaySick.vwPortalPaySickDataTable();
                
                // The aggregate returned to the caller through rlsPayComplex. One new instance is
                // built per call, so separate calls never share child lists.
                BRASAVEL.Classes.WebAPI.Complex.PayComplete objPayComplex =
                    new BRASAVEL.Classes.WebAPI.Complex.PayComplete();

                // These instances are never filled or returned. Their only use is GetType(), which
                // tells the converter which element type to build for each category's list.
                BRASAVEL.Classes.WebAPI.Standard.PayAdditionDeduction objPayAdditionDeduction =
                    new BRASAVEL.Classes.WebAPI.Standard.PayAdditionDeduction();
                BRASAVEL.Classes.WebAPI.Standard.PayAEO objPayAEO =
                    new BRASAVEL.Classes.WebAPI.Standard.PayAEO();
                BRASAVEL.Classes.WebAPI.Standard.PayHoliday objPayHoliday =
                    new BRASAVEL.Classes.WebAPI.Standard.PayHoliday();
                BRASAVEL.Classes.WebAPI.Standard.PayNI objPayNI =
                    new BRASAVEL.Classes.WebAPI.Standard.PayNI();
                BRASAVEL.Classes.WebAPI.Standard.PayPensionFund objPayPensionFund =
                    new BRASAVEL.Classes.WebAPI.Standard.PayPensionFund();
                BRASAVEL.Classes.WebAPI.Standard.PaySAP objPaySAP =
                    new BRASAVEL.Classes.WebAPI.Standard.PaySAP();
                BRASAVEL.Classes.WebAPI.Standard.PaySharedPL objPaySharedPL =
                    new BRASAVEL.Classes.WebAPI.Standard.PaySharedPL();
                BRASAVEL.Classes.WebAPI.Standard.PaySick objPaySick =
                    new BRASAVEL.Classes.WebAPI.Standard.PaySick();
                BRASAVEL.Classes.WebAPI.Standard.PaySMP objPaySMP =
                    new BRASAVEL.Classes.WebAPI.Standard.PaySMP();
                BRASAVEL.Classes.WebAPI.Standard.PaySPP objPaySPP =
                    new BRASAVEL.Classes.WebAPI.Standard.PaySPP();

                // These lists are replaced by the converter's results before they are attached, so
                // their starting contents are never used.
                List<BRASAVEL.Classes.WebAPI.Standard.PayAdditionDeduction> lsAdditionDeduction =
                    new List<BRASAVEL.Classes.WebAPI.Standard.PayAdditionDeduction>();
                List<BRASAVEL.Classes.WebAPI.Standard.PayAEO> lsAEO =
                    new List<BRASAVEL.Classes.WebAPI.Standard.PayAEO>();
                List<BRASAVEL.Classes.WebAPI.Standard.PayHoliday> lsHoliday =
                    new List<BRASAVEL.Classes.WebAPI.Standard.PayHoliday>();
                List<BRASAVEL.Classes.WebAPI.Standard.PayNI> lsNI =
                    new List<BRASAVEL.Classes.WebAPI.Standard.PayNI>();
                List<BRASAVEL.Classes.WebAPI.Standard.PayPensionFund> lsPensionFund =
                    new List<BRASAVEL.Classes.WebAPI.Standard.PayPensionFund>();
                List<BRASAVEL.Classes.WebAPI.Standard.PaySAP> lsSAP =
                    new List<BRASAVEL.Classes.WebAPI.Standard.PaySAP>();
                List<BRASAVEL.Classes.WebAPI.Standard.PaySharedPL> lsSharedPL =
                    new List<BRASAVEL.Classes.WebAPI.Standard.PaySharedPL>();
                List<BRASAVEL.Classes.WebAPI.Standard.PaySick> lsSick =
                    new List<BRASAVEL.Classes.WebAPI.Standard.PaySick>();
                List<BRASAVEL.Classes.WebAPI.Standard.PaySMP> lsSMP =
                    new List<BRASAVEL.Classes.WebAPI.Standard.PaySMP>();
                List<BRASAVEL.Classes.WebAPI.Standard.PaySPP> lsSPP =
                    new List<BRASAVEL.Classes.WebAPI.Standard.PaySPP>();

                // Every table and list is empty at this point, so each fetch below starts from no
                // rows.
                dtAdditionDeduction = new dstxPortalPayAdditionDeduction.vwPortalPayAdditionDeductionDataTable();
                dtAEO = new dstxPortalPayAEO.vwPortalPayAEODataTable();
                dtHoliday = new dstxPortalPayHoliday.vwPortalPayHolidayDataTable();
                dtSAP = new dstxPortalPaySAP.vwPortalPaySAPDataTable();
                dtSMP = new dstxPortalPaySMP.vwPortalPaySMPDataTable();
                dtNI = new dstxPortalPayNI.vwPortalPayNIDataTable();
                dtPensionFund = new dstxPortalPayPensionFund.vwPortalPayPensionFundDataTable();
                dtSPP = new dstxPortalPaySPP.vwPortalPaySPPDataTable();
                dtSharedPL = new dstxPortalPaySharedPL.vwPortalPaySharedPLDataTable();
                dtSick = new dstxPortalPaySick.vwPortalPaySickDataTable();

                lsAdditionDeduction = new List<BRASAVEL.Classes.WebAPI.Standard.PayAdditionDeduction>();
                lsAEO = new List<BRASAVEL.Classes.WebAPI.Standard.PayAEO>();
                lsHoliday = new List<BRASAVEL.Classes.WebAPI.Standard.PayHoliday>();
                lsNI = new List<BRASAVEL.Classes.WebAPI.Standard.PayNI>();
                lsPensionFund = new List<BRASAVEL.Classes.WebAPI.Standard.PayPensionFund>();
                lsSAP = new List<BRASAVEL.Classes.WebAPI.Standard.PaySAP>();
                lsSharedPL = new List<BRASAVEL.Classes.WebAPI.Standard.PaySharedPL>();
                lsSick = new List<BRASAVEL.Classes.WebAPI.Standard.PaySick>();
                lsSMP = new List<BRASAVEL.Classes.WebAPI.Standard.PaySMP>();
                lsSPP = new List<BRASAVEL.Classes.WebAPI.Standard.PaySPP>();

                objPay = new BRASAVEL.Classes.WebAPI.Standard.Pay();
                // The header Pay is built from the columns of drPay. The cast assumes the
                // converter returns a Pay for the type it was given.
                objPay = 
                    (BRASAVEL.Classes.WebAPI.Standard.Pay)
                    clsConversion.PopulateObjectFromDataRow(
                        drPay,
                        objPay.GetType(),
                        true
                        );
                // The header is attached before any child category. A pay with no child rows at
                // all is still sent, carrying only this header.
                objPayComplex = new BRASAVEL.Classes.WebAPI.Complex.PayComplete();
                objPayComplex.Pay = objPay;

                // Every category block follows the same pattern. When the fetch returns true,
                // CopyToDataTable copies the typed rows into a new plain DataTable, the converter
                // turns that table into a list of the target type, the list is assigned to
                // PayComplete, and the typed table is cleared. CopyToDataTable throws
                // InvalidOperationException on a sequence with no rows, so a fetch that returns
                // true must have added at least one row.
                if (objAdditionDeduction.GetPortalPayAdditionDeductionRowByPay(
                    drPay.lngPKPay,
                    ref dtAdditionDeduction
                    ))
                {
                    lsAdditionDeduction = new List<BRASAVEL.Classes.WebAPI.Standard.PayAdditionDeduction>();
                    lsAdditionDeduction =
                        (List<BRASAVEL.Classes.WebAPI.Standard.PayAdditionDeduction>)
                        clsConversion.PopulateObjectListFromDataTable(
                            dtAdditionDeduction.CopyToDataTable<dstxPortalPayAdditionDeduction.vwPortalPayAdditionDeductionRow>(),
                            objPayAdditionDeduction.GetType(),
                            true
                            );
                    objPayComplex.PayAdditionDeductions = lsAdditionDeduction;

                    // Clearing does not touch the table handed to the converter, because
                    // CopyToDataTable made a separate table.
                    dtAdditionDeduction.Rows.Clear();
                }

                // AEO rows for the same pay key, handled by the shared pattern with no further
                // processing.
                if (objAEO.GetPortalPayAEORowByPay(
                        drPay.lngPKPay,
                        ref dtAEO
                        ))
                {
                    lsAEO = new List<BRASAVEL.Classes.WebAPI.Standard.PayAEO>();
                    lsAEO =
                        (List<BRASAVEL.Classes.WebAPI.Standard.PayAEO>)
                        clsConversion.PopulateObjectListFromDataTable(
                            dtAEO.CopyToDataTable<dstxPortalPayAEO.vwPortalPayAEORow>(),
                            objPayAEO.GetType(),
                            true
                            );
                    objPayComplex.PayAEOs = lsAEO;

                    dtAEO.Rows.Clear();
                }
                // Holiday rows for the same pay key, handled by the shared pattern.
                if (objHoliday.GetPortalPayHolidayRowByPay(
                        drPay.lngPKPay,
                        ref dtHoliday
                        ))
                {
                    lsHoliday = new List<BRASAVEL.Classes.WebAPI.Standard.PayHoliday>();
                    lsHoliday =
                        (List<BRASAVEL.Classes.WebAPI.Standard.PayHoliday>)
                        clsConversion.PopulateObjectListFromDataTable(
                            dtHoliday.CopyToDataTable<dstxPortalPayHoliday.vwPortalPayHolidayRow>(),
                            objPayHoliday.GetType(),
                            true
                            );
                    objPayComplex.PayHolidays = lsHoliday;

                    dtHoliday.Rows.Clear();
                }

                // The NI category uses the shared pattern plus one extra step that builds band XML
                // from the typed table's columns.
                if (objNI.GetPortalPayNIRowByPay(
                        drPay.lngPKPay,
                        ref dtNI
                        ))
                {
                    lsNI = new List<BRASAVEL.Classes.WebAPI.Standard.PayNI>();
                    lsNI =
                        (List<BRASAVEL.Classes.WebAPI.Standard.PayNI>)
                        clsConversion.PopulateObjectListFromDataTable(
                            dtNI.CopyToDataTable<dstxPortalPayNI.vwPortalPayNIRow>(),
                            objPayNI.GetType(),
                            true
                            );

                    SetDynamicPayNIXmlFromDataTable(ref lsNI, dtNI);

                    objPayComplex.PayNIs = lsNI;

                    dtNI.Rows.Clear();
                }

                // Pension fund rows for the same pay key, handled by the shared pattern.
                if (objPensionFund.GetPortalPayPensionFundRowByPay(
                        drPay.lngPKPay,
                        ref dtPensionFund
                        ))
                {
                    lsPensionFund = new List<BRASAVEL.Classes.WebAPI.Standard.PayPensionFund>();
                    lsPensionFund =
                        (List<BRASAVEL.Classes.WebAPI.Standard.PayPensionFund>)
                        clsConversion.PopulateObjectListFromDataTable(
                            dtPensionFund.CopyToDataTable<dstxPortalPayPensionFund.vwPortalPayPensionFundRow>(),
                            objPayPensionFund.GetType(),
                            true
                            );
                    objPayComplex.PayPensionFunds = lsPensionFund;

                    dtPensionFund.Rows.Clear();
                }

                // SAP rows for the same pay key, handled by the shared pattern.
                if (objSAP.GetPortalPaySAPRowByPay(
                        drPay.lngPKPay,
                        ref dtSAP
                        ))
                {
                    lsSAP = new List<BRASAVEL.Classes.WebAPI.Standard.PaySAP>();
                    lsSAP =
                        (List<BRASAVEL.Classes.WebAPI.Standard.PaySAP>)
                        clsConversion.PopulateObjectListFromDataTable(
                            dtSAP.CopyToDataTable<dstxPortalPaySAP.vwPortalPaySAPRow>(),
                            objPaySAP.GetType(),
                            true
                            );
                    objPayComplex.PaySAPs = lsSAP;

                    dtSAP.Rows.Clear();
                }

                // The shared PL helper is called GetPortalPaySharedPLByPay, without "Row" in its
                // name, but it follows the same bool-and-ref-table contract as the other helpers.
                if (objSharedPL.GetPortalPaySharedPLByPay(
                        drPay.lngPKPay,
                        ref dtSharedPL
                        ))
                {
                    lsSharedPL = new List<BRASAVEL.Classes.WebAPI.Standard.PaySharedPL>();
                    lsSharedPL =
                        (List<BRASAVEL.Classes.WebAPI.Standard.PaySharedPL>)
                        clsConversion.PopulateObjectListFromDataTable(
                            dtSharedPL.CopyToDataTable<dstxPortalPaySharedPL.vwPortalPaySharedPLRow>(),
                            objPaySharedPL.GetType(),
                            true
                            );
                    objPayComplex.PaySharedPLs = lsSharedPL;

                    dtSharedPL.Rows.Clear();
                }
                // Sick rows for the same pay key, handled by the shared pattern.
                if (objSick.GetPortalPaySickRowByPay(
                        drPay.lngPKPay,
                        ref dtSick
                        ))
                {
                    lsSick = new List<BRASAVEL.Classes.WebAPI.Standard.PaySick>();
                    lsSick =
                        (List<BRASAVEL.Classes.WebAPI.Standard.PaySick>)
                        clsConversion.PopulateObjectListFromDataTable(
                            dtSick.CopyToDataTable<dstxPortalPaySick.vwPortalPaySickRow>(),
                            objPaySick.GetType(),
                            true
                            );
                    objPayComplex.PaySicks = lsSick;

                    dtSick.Rows.Clear();
                }

                // SMP rows for the same pay key, handled by the shared pattern.
                if (objSMP.GetPortalPaySMPRowByPay(
                    drPay.lngPKPay,
                    ref dtSMP
                    ))
                {
                    lsSMP = new List<BRASAVEL.Classes.WebAPI.Standard.PaySMP>();
                    lsSMP =
                        (List<BRASAVEL.Classes.WebAPI.Standard.PaySMP>)
                        clsConversion.PopulateObjectListFromDataTable(
                            dtSMP.CopyToDataTable<dstxPortalPaySMP.vwPortalPaySMPRow>(),
                            objPaySMP.GetType(),
                            true
                            );
                    objPayComplex.PaySMPs = lsSMP;

                    dtSMP.Rows.Clear();
                }

                // SPP rows for the same pay key, handled by the shared pattern. This is the last
                // category before the aggregate is handed back.
                if (objSPP.GetPortalPaySPPRowByPay(
                    drPay.lngPKPay,
                    ref dtSPP
                    ))
                {
                    lsSPP = new List<BRASAVEL.Classes.WebAPI.Standard.PaySPP>();
                    lsSPP =
                        (List<BRASAVEL.Classes.WebAPI.Standard.PaySPP>)
                        clsConversion.PopulateObjectListFromDataTable(
                            dtSPP.CopyToDataTable<dstxPortalPaySPP.vwPortalPaySPPRow>(),
                            objPaySPP.GetType(),
                            true
                            );
                    objPayComplex.PaySPPs = lsSPP;

                    dtSPP.Rows.Clear();
                }

                // The result is appended only after every category has been tried, so the caller
                // never sees a partly built record from this call.
                rlsPayComplex.Add(objPayComplex);
            }
            /// <summary>
            /// Sets xmlNicBands on each PayNI in lsPayNI, using the band columns of the table row
            /// at the same position. The list itself is never reassigned or resized. Only each
            /// element's xmlNicBands property changes, so passing it by ref has no visible effect
            /// beyond normal reference passing. Elements keep whatever other values the converter
            /// gave them.
            /// </summary>
            private void SetDynamicPayNIXmlFromDataTable
                (
                    ref List<BRASAVEL.Classes.WebAPI.Standard.PayNI> lsPayNI,
                    DORVAVO.Datasets.Extended.dstxPortalPayNI.vwPortalPayNIDataTable dtPayNI
                )
            {
                // Row index into dtPayNI. It moves in step with the foreach, so element n of the
                // list always reads row n of the table.
                int i = 0;

                // Because this is a foreach, the list must not be modified inside the loop. Only
                // properties of the current element are changed.
                foreach (BRASAVEL.Classes.WebAPI.Standard.PayNI objPayNI in lsPayNI)
                {
                    // A fresh wrapper, band and band list are created per element, so no band data
                    // carries over from one NI row to the next.
                    BRASAVEL.Classes.WebAPI.Standard.NICBands objNICBands = new BRASAVEL.Classes.WebAPI.Standard.NICBands();
                    BRASAVEL.Classes.WebAPI.Standard.NICBand objNICBand = new BRASAVEL.Classes.WebAPI.Standard.NICBand();
                    List<BRASAVEL.Classes.WebAPI.Standard.NICBand> lsNICBands = new List<BRASAVEL.Classes.WebAPI.Standard.NICBand>();
                    objNICBand.decAboveUELEarn = dtPayNI[i].decAboveUELEarn;
                    objNICBand.decBFAboveUELEarn = dtPayNI[i].decBFAboveUELEarn;
                    objNICBand.decBFLELToPriTEarn = dtPayNI[i].decBFLELToPriTEarn;
                    objNICBand.decBFPritToSecTEarn = dtPayNI[i].decBFPriTToSecTEarn;
                    objNICBand.decBFSecT2UEL = dtPayNI[i].decBFSecT2UEL;
                    objNICBand.decBFUP2LELEarn = dtPayNI[i].decBFUP2LELEarn;
                    objNICBand.decLELToPriTEarn = dtPayNI[i].decLELToPriTEarn;
                    objNICBand.decPriTToSecTEarn = dtPayNI[i].decPriTToSecTEarn;
                    objNICBand.decSecT2UEL = dtPayNI[i].decSecT2UEL;
                    objNICBand.decUP2LELEarn = dtPayNI[i].decUP2LELEarn;
                    // Each NI object gets exactly one band, wrapped in a one-element list inside
                    // NICBands.
                    lsNICBands.Add(objNICBand);
                    objNICBands.lsPayPayNicBand = lsNICBands;

                    // A serializer for the NICBands wrapper type is created on every pass of the
                    // loop.
                    XmlSerializer serializer = new XmlSerializer(typeof(BRASAVEL.Classes.WebAPI.Standard.NICBands));
                    XmlSerializerNamespaces ns = new XmlSerializerNamespaces();
                    StringWriter stringWriter = new System.IO.StringWriter();
                    // Indent puts line breaks and indentation into the text, and
                    // OmitXmlDeclaration drops the leading "<?xml ...?>" line. The stored string
                    // therefore starts directly with the root element.
                    XmlWriterSettings settings = new XmlWriterSettings();
                    settings.Indent = true;
                    settings.OmitXmlDeclaration = true;

                    XmlWriter writer = XmlWriter.Create(stringWriter, settings);
                    // Registering an empty prefix with an empty namespace stops XmlSerializer from
                    // adding its default xmlns:xsi and xmlns:xsd declarations to the root element.
                    ns.Add("", "");
                    serializer.Serialize(writer, objNICBands, ns);

                    // The serialized band XML is HTML-encoded before it is stored, so the portal
                    // receives escaped text such as "&lt;NICBands&gt;" rather than markup and has
                    // to decode it before parsing.
                    objPayNI.xmlNicBands = HttpUtility.HtmlEncode(stringWriter.ToString());

                    // If the list held more elements than the table has rows, dtPayNI[i] would
                    // throw on the first missing row. An empty list skips the loop and leaves
                    // nothing changed.
                    i++;
                }
              
            }

        #endregion Private Functions
    }
}
