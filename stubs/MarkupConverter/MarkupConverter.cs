// Stand-in for MarkupConverter.MarkupConverter, the HTML/RTF converter that the letter editors of the
// auto-enrolment control centre call (ConvertHtmlToRtf to load a stored letter into a RichTextBox,
// ConvertRtfToHtml to store it again). RTF is read by the RtfPipe package; HTML is written to RTF here,
// keeping paragraphs, line breaks, bold, italic, underline, font family, font size and alignment.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;

namespace MarkupConverter
{
    public class MarkupConverter
    {
        private static readonly Regex rgxToken = new Regex(@"<(/?)([A-Za-z][A-Za-z0-9]*)([^>]*?)(/?)>|([^<]+)", RegexOptions.Compiled);
        private static readonly Regex rgxStyle = new Regex(@"style\s*=\s*(""([^""]*)""|'([^']*)')", RegexOptions.IgnoreCase | RegexOptions.Compiled);

        /// <summary>The formatting in force at one point of the HTML.</summary>
        private class clsFormat
        {
            public bool blnBold;
            public bool blnItalic;
            public bool blnUnderline;
            public string strFont = "Segoe UI";
            public double dblPoints = 9;
            public string strAlign = "ql";

            public clsFormat Copy()
            {
                return (clsFormat)MemberwiseClone();
            }
        }

        public string ConvertRtfToHtml(string rtfText)
        {
            if (string.IsNullOrEmpty(rtfText))
            {
                return "";
            }
            return RtfPipe.Rtf.ToHtml(rtfText);
        }

        public string ConvertHtmlToRtf(string htmlText)
        {
            List<string> lstFonts = new List<string> { "Segoe UI" };
            Stack<KeyValuePair<string, clsFormat>> stkOpen = new Stack<KeyValuePair<string, clsFormat>>();
            clsFormat objFormat = new clsFormat();
            StringBuilder sbBody = new StringBuilder();
            bool blnParagraphOpen = false;

            foreach (Match mtcToken in rgxToken.Matches(htmlText ?? ""))
            {
                if (mtcToken.Groups[5].Success)
                {
                    string strText = WebUtility.HtmlDecode(mtcToken.Groups[5].Value.Replace("\r", "").Replace("\n", " "));
                    if (strText.Length == 0)
                    {
                        continue;
                    }
                    if (!blnParagraphOpen)
                    {
                        sbBody.Append("\\pard\\" + objFormat.strAlign + " ");
                        blnParagraphOpen = true;
                    }
                    sbBody.Append("{\\f" + FontIndex(lstFonts, objFormat.strFont) + "\\fs" + Math.Round(objFormat.dblPoints * 2).ToString(CultureInfo.InvariantCulture));
                    if (objFormat.blnBold) sbBody.Append("\\b");
                    if (objFormat.blnItalic) sbBody.Append("\\i");
                    if (objFormat.blnUnderline) sbBody.Append("\\ul");
                    sbBody.Append(" " + Escape(strText) + "}");
                    continue;
                }

                bool blnClosing = mtcToken.Groups[1].Value == "/";
                bool blnSelfClosing = mtcToken.Groups[4].Value == "/";
                string strTag = mtcToken.Groups[2].Value.ToLowerInvariant();
                bool blnBlock = strTag == "p" || strTag == "div" || strTag == "li" || (strTag.Length == 2 && strTag[0] == 'h' && char.IsDigit(strTag[1]));

                if (strTag == "br")
                {
                    sbBody.Append(blnParagraphOpen ? "\\line " : "\\pard\\" + objFormat.strAlign + " \\line ");
                    blnParagraphOpen = true;
                    continue;
                }

                if (blnClosing)
                {
                    // Unwinds to the matching opening tag, so a missing close tag does not leave its
                    // formatting in force.
                    while (stkOpen.Count > 0)
                    {
                        KeyValuePair<string, clsFormat> kvpOpen = stkOpen.Pop();
                        objFormat = kvpOpen.Value;
                        if (kvpOpen.Key == strTag)
                        {
                            break;
                        }
                    }
                    if (blnBlock && strTag != "div" && blnParagraphOpen)
                    {
                        sbBody.Append("\\par\r\n");
                        blnParagraphOpen = false;
                    }
                    continue;
                }

                if (blnBlock && blnParagraphOpen)
                {
                    sbBody.Append("\\par\r\n");
                    blnParagraphOpen = false;
                }

                clsFormat objNew = objFormat.Copy();
                ApplyTag(objNew, strTag, mtcToken.Groups[3].Value);

                if (blnSelfClosing)
                {
                    // An empty paragraph such as <P /> is a blank line.
                    if (blnBlock)
                    {
                        sbBody.Append("\\pard\\" + objNew.strAlign + "\\par\r\n");
                    }
                    continue;
                }

                stkOpen.Push(new KeyValuePair<string, clsFormat>(strTag, objFormat));
                objFormat = objNew;

                if (strTag == "li")
                {
                    sbBody.Append("\\pard\\" + objFormat.strAlign + " \\bullet  ");
                    blnParagraphOpen = true;
                }
            }

            if (blnParagraphOpen)
            {
                sbBody.Append("\\par\r\n");
            }

            StringBuilder sbRtf = new StringBuilder("{\\rtf1\\ansi\\deff0{\\fonttbl");
            for (int intFont = 0; intFont < lstFonts.Count; intFont++)
            {
                sbRtf.Append("{\\f" + intFont + " " + lstFonts[intFont] + ";}");
            }
            sbRtf.Append("}\r\n");
            sbRtf.Append(sbBody);
            sbRtf.Append("}");
            return sbRtf.ToString();
        }

        private static void ApplyTag(clsFormat objFormat, string strTag, string strAttributes)
        {
            switch (strTag)
            {
                case "b":
                case "strong":
                    objFormat.blnBold = true;
                    break;
                case "i":
                case "em":
                    objFormat.blnItalic = true;
                    break;
                case "u":
                    objFormat.blnUnderline = true;
                    break;
            }

            Match mtcStyle = rgxStyle.Match(strAttributes);
            if (!mtcStyle.Success)
            {
                return;
            }

            string strStyle = mtcStyle.Groups[2].Success ? mtcStyle.Groups[2].Value : mtcStyle.Groups[3].Value;
            foreach (string strDeclaration in strStyle.Split(';'))
            {
                int intColon = strDeclaration.IndexOf(':');
                if (intColon < 0)
                {
                    continue;
                }
                string strName = strDeclaration.Substring(0, intColon).Trim().ToLowerInvariant();
                string strValue = strDeclaration.Substring(intColon + 1).Trim();
                string strLower = strValue.ToLowerInvariant();

                switch (strName)
                {
                    case "font-weight":
                        objFormat.blnBold = strLower == "bold" || strLower == "bolder" || strLower == "600" || strLower == "700" || strLower == "800" || strLower == "900";
                        break;
                    case "font-style":
                        objFormat.blnItalic = strLower == "italic" || strLower == "oblique";
                        break;
                    case "text-decoration":
                        objFormat.blnUnderline = strLower.Contains("underline");
                        break;
                    case "font-family":
                        objFormat.strFont = strValue.Split(',')[0].Trim().Trim('\'', '"');
                        break;
                    case "font-size":
                        double dblSize;
                        string strNumber = Regex.Match(strLower, @"^[0-9.]+").Value;
                        if (double.TryParse(strNumber, NumberStyles.Float, CultureInfo.InvariantCulture, out dblSize))
                        {
                            // A size without a unit is in pixels of 1/96 inch, as in px; pt is points.
                            objFormat.dblPoints = strLower.EndsWith("pt") ? dblSize : dblSize * 0.75;
                        }
                        break;
                    case "text-align":
                        objFormat.strAlign = strLower == "center" ? "qc" : strLower == "right" ? "qr" : strLower == "justify" ? "qj" : "ql";
                        break;
                }
            }
        }

        private static int FontIndex(List<string> lstFonts, string strFont)
        {
            int intIndex = lstFonts.FindIndex(f => string.Equals(f, strFont, StringComparison.OrdinalIgnoreCase));
            if (intIndex < 0)
            {
                lstFonts.Add(strFont);
                intIndex = lstFonts.Count - 1;
            }
            return intIndex;
        }

        private static string Escape(string strText)
        {
            StringBuilder sbText = new StringBuilder();
            foreach (char chrText in strText)
            {
                if (chrText == '\\' || chrText == '{' || chrText == '}')
                {
                    sbText.Append('\\').Append(chrText);
                }
                else if (chrText > 127)
                {
                    sbText.Append("\\u" + (short)chrText + "?");
                }
                else
                {
                    sbText.Append(chrText);
                }
            }
            return sbText.ToString();
        }
    }
}
