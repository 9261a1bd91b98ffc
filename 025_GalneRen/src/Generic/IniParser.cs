using System;
using System.Collections.Generic;
using System.IO;

namespace GalneRen
{
    /// <summary>
    /// Reads the settings of an ini file ([Section] lines, then Key=Value lines; lines starting
    /// with ; or # are comments). Section and key names match without regard to case.
    /// </summary>
    public class IniParser
    {
        private readonly Dictionary<string, string> _dicSettings = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);

        /// <summary>
        /// Reads the whole file; a missing file throws FileNotFoundException.
        /// </summary>
        public IniParser(string strIniPath)
        {
            string strSection = "";

            foreach (string strRawLine in File.ReadAllLines(strIniPath))
            {
                string strLine = strRawLine.Trim();

                if (strLine.Length == 0 || strLine.StartsWith(";") || strLine.StartsWith("#"))
                {
                    continue;
                }

                if (strLine.StartsWith("[") && strLine.EndsWith("]"))
                {
                    strSection = strLine.Substring(1, strLine.Length - 2).Trim();
                }
                else
                {
                    int intEquals = strLine.IndexOf('=');
                    string strKey = intEquals < 0 ? strLine : strLine.Substring(0, intEquals).Trim();
                    string strValue = intEquals < 0 ? "" : strLine.Substring(intEquals + 1).Trim();

                    _dicSettings[strSection + "\n" + strKey] = strValue;
                }
            }
        }

        /// <summary>
        /// Returns the value of the key in the section, or null when the file does not hold it.
        /// </summary>
        public string GetSetting(string strSectionName, string strSettingName)
        {
            string strValue;

            return _dicSettings.TryGetValue(strSectionName + "\n" + strSettingName, out strValue) ? strValue : null;
        }
    }
}
