/*
 * Static helpers give a VAT percentage for a date and use reflection either to fill unset dtm- and
 * str-prefixed properties with placeholder values or to copy same-named properties into a new
 * object of another type; both of those paths run through SetDefaultValueOfProperty. Instance
 * methods check for a fixed developer folder on the machine and set a form's icon from the
 * variant. Two nested classes pair an ID with a name, one with a numeric ID and one with a text
 * ID.
 */
using System;
using System.Windows.Forms;
using System.IO;
using System.Reflection;

using GalneRen.Payroll.Enums;

// Developer's note: don't declare anything other than functions in this object - such as member vars /consts/ enums !

namespace GalneRen
{
    public class clsGeneric
    {
        #region general generic

        /// <summary>
        /// Picks a rate from three consecutive date ranges, each including its start and excluding
        /// its end, and returns it as a whole percentage such as 20 rather than 0.2. Because the
        /// time of day is compared too, a moment just before a boundary still gets the earlier
        /// rate.
        /// </summary>
        public static Double GetVATPercentageByDate(DateTime dtmVATApplicableDate)
        {
            Double dblVATPercent = 0;

            try
            {
                /*  01 December 2008	17.5%	15% (interim rate, returns to 17.5% from 1 January 2010)
                    01 January 2010     17.5%
                    04 January 2011	    17.5%	20%
                 */

                if (dtmVATApplicableDate >= new DateTime(2008, 12, 1) && dtmVATApplicableDate < new DateTime(2010, 1, 1))
                {
                    dblVATPercent = 15;
                }
                else if (dtmVATApplicableDate >= new DateTime(2010, 1, 1) && dtmVATApplicableDate < new DateTime(2011, 1, 4))
                {
                    dblVATPercent = 17.5;
                }
                else if (dtmVATApplicableDate >= new DateTime(2011, 1, 4))
                {
                    dblVATPercent = 20;
                }
                else
                {
                    // Any date before the first range falls through to 0, so callers get no VAT
                    // rather than an error.
                    dblVATPercent = 0;
                }
            }
            catch (Exception e)
            {
                throw (e);
            }


            return dblVATPercent;
        }

        /// <summary>
        /// Walks the public properties of the given type, not of the object's runtime type, and
        /// defaults each one through SetDefaultValueOfProperty; the object is changed in place and
        /// the same reference is returned.
        /// </summary>
        public static object SetDefaultValues(object vobjObjectWithDefaultsToSet, Type type)
        {
            try
            {
                PropertyInfo[] properties = type.GetProperties();
                foreach (PropertyInfo prop in properties)
                {
                    SetDefaultValueOfProperty(prop, ref vobjObjectWithDefaultsToSet);
                }

            }
            catch (Exception e)
            {
                throw (e);
            }

            return vobjObjectWithDefaultsToSet;
        }

        /// <summary>
        /// will set the default value if the property is a DATETIME and it's Value is on or before 01/01/1900 (system DateTime min value 01/01/0001)
        /// OR if the property is a STRING and it's value is null.
        /// </summary>
        /// <param name="property">property</param>
        /// <param name="vobjObjectWithDefaultsToSet">a wrapper obj to modify</param>
        private static void SetDefaultValueOfProperty(PropertyInfo property, ref object vobjObjectWithDefaultsToSet)
        {
            // default DATETIMEs
            if (property.Name.StartsWith("dtm"))
            {
                // Convert.ToDateTime turns a null value into DateTime.MinValue, so an unset
                // nullable dtm property also falls under the cutoff below.
                DateTime dtm = Convert.ToDateTime(vobjObjectWithDefaultsToSet.GetType().GetProperty(property.Name).GetValue(vobjObjectWithDefaultsToSet, null));

                // The cutoff string is parsed with the current culture; its day and month are both
                // 01, so it reads the same whichever comes first.
                if (dtm <= Convert.ToDateTime("01/01/1900"))
                {
                    // Every value at or below the cutoff, including an unset DateTime, is
                    // overwritten with the older fixed placeholder, parsed the same way.
                    vobjObjectWithDefaultsToSet.GetType().GetProperty(property.Name).SetValue(vobjObjectWithDefaultsToSet, Convert.ToDateTime("01/01/1800"), null);
                }
            }
                // defaul STRINGs
            else if (property.Name.StartsWith("str"))
            {
                // Only null strings are replaced; an existing empty or whitespace string is left
                // as it is.
                if (vobjObjectWithDefaultsToSet.GetType().GetProperty(property.Name).GetValue(vobjObjectWithDefaultsToSet, null) == null)
                {
                    vobjObjectWithDefaultsToSet.GetType().GetProperty(property.Name).SetValue(vobjObjectWithDefaultsToSet, "", null);
                }
            }
        }

        /// <summary>
        /// Creates the target with its parameterless constructor, then for each public target
        /// property copies the source value of the same name, or applies the dtm/str defaults when
        /// the source has no such property. Names must match exactly and no type conversion
        /// happens, so a same-named property of another type makes SetValue throw. A missing
        /// property whose name has neither prefix keeps the value set by the constructor.
        /// </summary>
        public static object GetTargetObjectFromSourceObject(object objSource, Type typeTarget)
        {
            // Activator.CreateInstance throws when typeTarget has no public parameterless
            // constructor.
            object obj = Activator.CreateInstance(typeTarget);

            PropertyInfo[] properties = typeTarget.GetProperties();
            foreach (PropertyInfo prop in properties)
            {
                // if target type prop is not defined on the source obj - set it to a suitable default value (like an empty string or something);
                if (objSource.GetType().GetProperty(prop.Name) == null)
                {
                    SetDefaultValueOfProperty(prop, ref obj);
                }
                else
                {
                    object objValue = objSource.GetType().GetProperty(prop.Name).GetValue(objSource, null);
                    obj.GetType().GetProperty(prop.Name).SetValue(obj, objValue, null);
                }

            }

            return obj;
        }

        #endregion general generic

        #region functions tied to user
        /// <summary>
        /// Checks to see if the user is a developer (the developer folder exists on the machine)
        /// </summary>
        /// <returns></returns>
        public bool IsTalmevikDeveloper()
        {
            // The initial true is always overwritten below; the result depends only on whether the
            // fixed folder exists.
            bool blnTalmevikDeveloper = true;

            try
            {
                // Directory.Exists returns false rather than throwing when the path is missing or
                // cannot be read, so such a machine counts as not a developer.
                if (Directory.Exists(@"C:\talmevik developer"))
                {
                    blnTalmevikDeveloper = true;
                }
                else
                {
                    blnTalmevikDeveloper = false;
                }
            }
            catch (Exception e)
            {
                throw (e);
            }

            return blnTalmevikDeveloper;
        }

        #endregion functions tied to user

        #region functions tied to the variant

        /// <summary>
        /// Sets the form icon to match the variant. Any variant without its own case gets the
        /// TALMEVIK icon, and the method always returns true.
        /// </summary>
        public bool DisplayFormIcon(Form rfrmCurrent, VariantType venmVariantType)
        {
            bool blnReturn = true;

            try
            {
                switch (venmVariantType)
                {
                    case VariantType.TALMEVIK:
                        // The first branch and the default assign the same icon, so a new variant
                        // with its own icon needs only a new case above default.
                        rfrmCurrent.Icon = global::GalneRen.Resources.TALMEVIK;
                        break;
                    case VariantType.Galralia:
                        rfrmCurrent.Icon = global::GalneRen.Resources.Galralia;
                        break;
                    default:
                        rfrmCurrent.Icon = global::GalneRen.Resources.TALMEVIK;
                        break;
                }
            }
            catch (Exception e)
            {
                throw (e);
            }

            return blnReturn;
        }

        #endregion functions tied to the variant
        
        #region inner classes
        /// <summary>
        /// Pairs a numeric ID with a name through plain get/set properties; the constructor sets
        /// both without checks, so a null name and any int are accepted.
        /// </summary>
        public class clsGenericKeyData
        {
            private int mintID;
            private string mstrName;

            public int intID
            {
                get
                {
                    return mintID;
                }
                set
                {
                    mintID = value;
                }
            }

            public string strName
            {
                get
                {
                    return mstrName;
                }
                set
                {
                    mstrName = value;
                }
            }

            public clsGenericKeyData(int vintID, string vstrName)
            {
                strName = vstrName;
                intID = vintID;
            }
        }

        /// <summary>
        /// Same pairing with a string ID; a null ID or name is accepted as given.
        /// </summary>
        public class clsGenericKeyDataAlphaID
        {
            private string mstrID;
            private string mstrName;

            public string strID
            {
                get
                {
                    return mstrID;
                }
                set
                {
                    mstrID = value;
                }
            }

            public string strName
            {
                get
                {
                    return mstrName;
                }
                set
                {
                    mstrName = value;
                }
            }

            public clsGenericKeyDataAlphaID(string vstrID, string vstrName)
            {
                strName = vstrName;
                strID = vstrID;
            }

            public clsGenericKeyDataAlphaID(int vintID, string vstrName)
            {
                strName = vstrName;
                // The int overload stores the number as its ToString text, so 42 becomes "42" and
                // equals the ID made by passing "42" to the string overload.
                strID = vintID.ToString();
            }
        }
        #endregion
    }
}
