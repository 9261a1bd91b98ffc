/*
 * Maps an XML document of NIC band amounts onto objects through XmlSerializer. A root element
 * named NIC, with no namespace, holds repeated NICBands elements, and each one is read into a
 * NICBand of ten decimal amounts.
 */
using System.Collections.Generic;  
using System.Xml.Serialization;

namespace OBROTOR.Classes.WebAPI.Standard
{
    [XmlRoot("NIC", Namespace = "", IsNullable = true)]
    public class NICBands
    {
        /// <summary>
        /// XmlElement on a List makes each item appear directly under NIC as a NICBands element,
        /// with no wrapping element. That element name, not NICBand, is what each entry carries in
        /// the XML.
        /// </summary>
        [XmlElement("NICBands")]   
        public List<NICBand> lsPayPayNicBand { get; set; }
    }

    [XmlRoot("NICBand")]
    public class NICBand
    {
        [XmlElement("UpToLEL")]
        public decimal decUP2LELEarn { get; set; }

        [XmlElement("LELToPT")]
        public decimal decLELToPriTEarn { get; set; }


        [XmlElement("PTToST")]
        public decimal decPriTToSecTEarn { get; set; }


        [XmlElement("STToUEL")]
        public decimal decSecT2UEL { get; set; }


        [XmlElement("AboveUEL")]
        public decimal decAboveUELEarn { get; set; }


        /// <summary>
        /// The five BF-prefixed elements repeat the band names above and are stored in separate
        /// properties.
        /// </summary>
        [XmlElement("BFUpToLEL")]
        public decimal decBFUP2LELEarn { get; set; }


        [XmlElement("BFLELToPT")]
        public decimal decBFLELToPriTEarn { get; set; }

        [XmlElement("BFPTToST")]
        public decimal decBFPritToSecTEarn { get; set; }


        [XmlElement("BFSTToUEL")]
        public decimal decBFSecT2UEL { get; set; }


        [XmlElement("BFAboveUEL")]
        public decimal decBFAboveUELEarn { get; set; }

    }

}
