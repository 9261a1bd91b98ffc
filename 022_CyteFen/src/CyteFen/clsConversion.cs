/*
 * Maps between ADO.NET data rows and plain objects by reflection, matching public property names
 * to column names. The three readers create one instance per row through the type's parameterless
 * constructor, ask GetExcludePropertyState whether each property may be filled, and then copy the
 * cell into it. The table-based readers also narrow Int64 columns onto int properties.
 * PopulateDataRowFromObject works the other way: it walks the row's columns and writes matching
 * property values back into the row it was given.
 */
using System;
using System.Collections.Generic;
using System.Collections;

namespace CyteFen
{
    internal class clsConversion
    {
        /// <summary>
        /// Returns a List&lt;typ&gt; built at run time but typed as IList, with one element per row
        /// in row order; an empty table yields an empty list. Properties with no same-named column
        /// keep the values set by the constructor.
        /// </summary>
        internal static IList PopulateObjectListFromDataTable(System.Data.DataTable dt, Type typ, bool vblnInsert)
        {
            try
            {
                var blnPass = true;

                var listType = typeof(List<>);
                // MakeGenericType builds List<typ>, so callers can cast the result to the concrete
                // list type, and Add on the IList rejects objects that are not typ.
                var constructedListType = listType.MakeGenericType(typ);
                IList objList = (IList) Activator.CreateInstance(constructedListType);

                var objProperty = typ.GetProperties();
                object objNew;
                int intValue;

                foreach (System.Data.DataRow dr in dt.Rows)
                {
                    // A fresh instance per row keeps rows from sharing state; typ needs a public
                    // parameterless constructor or CreateInstance throws.
                    objNew = Activator.CreateInstance(typ);
                    //set the value here 
                    foreach (var prop in objProperty)
                    {
                        blnPass = GetExcludePropertyState(prop.Name, vblnInsert);

                        if (blnPass)
                        {
                            if (dt.Columns.Contains(prop.Name))
                            {
                                // Int64 columns are narrowed when the property is int: a cell of
                                // 42 becomes int 42, while 3000000000 exceeds Int32.MaxValue and
                                // Convert.ToInt32 throws OverflowException, as does a DBNull cell.
                                // Other column types pass through unchanged, so the cell type must
                                // be assignable to the property.
                                if (dt.Columns[prop.Name].DataType == typeof(long))
                                {
                                    if (objNew.GetType().GetProperty(prop.Name).PropertyType == typeof(int))
                                    {
                                        intValue = Convert.ToInt32(dr[prop.Name]);

                                        objNew.GetType().GetProperty(prop.Name).SetValue(objNew, intValue, null);
                                    }
                                    else
                                    {
                                        objNew.GetType().GetProperty(prop.Name).SetValue(objNew, dr[prop.Name], null);
                                    }
                                }
                                else
                                {
                                    objNew.GetType().GetProperty(prop.Name).SetValue(objNew, dr[prop.Name], null);
                                }
                            }
                        }
                    }

                    objList.Add(objNew);
                }

                return objList;
            }
            catch (System.Exception error)
            {
                throw error;
            }
        }

        /// <summary>
        /// Fills one object from a single row. It neither checks that a column exists nor narrows
        /// Int64 to int, so every non-excluded public property needs a same-named column whose
        /// value the property type accepts, or the indexer or SetValue throws.
        /// </summary>
        internal static object PopulateObjectFromDataRow(System.Data.DataRow dr, Type typ, bool vblnInsert)
        {
            try
            {
                var blnPass = true;
                object objNew = Activator.CreateInstance(typ);

                var objProperty = typ.GetProperties();

                foreach (var prop in objProperty)
                {
                    blnPass = GetExcludePropertyState(prop.Name, vblnInsert);

                    if (blnPass)
                        objNew.GetType().GetProperty(prop.Name).SetValue(objNew, dr[prop.Name], null);
                }

                return objNew;
            }
            catch (System.Exception error)
            {
                throw error;
            }
        }

        /// <summary>
        /// Reads only the first row of the table: an empty table throws from Rows[0], and any
        /// further rows are ignored.
        /// </summary>
        internal static object PopulateObjectFromDataTable(System.Data.DataTable dt, Type typ, bool vblnInsert)
        {
            try
            {
                var blnPass = true;
                object objNew = Activator.CreateInstance(typ);

                var objProperty = typ.GetProperties();
                int intValue;

                foreach (var prop in objProperty)
                {
                    blnPass = GetExcludePropertyState(prop.Name, vblnInsert);

                    if (blnPass)
                    {
                        // Columns[name] yields null for a missing column, so each non-excluded
                        // property must have a column here; the Int64-to-int narrowing works as in
                        // the list reader.
                        if (dt.Columns[prop.Name].DataType == typeof(long))
                        {
                            if (objNew.GetType().GetProperty(prop.Name).PropertyType == typeof(int))
                            {
                                intValue = Convert.ToInt32(dt.Rows[0][prop.Name]);

                                objNew.GetType().GetProperty(prop.Name).SetValue(objNew, intValue, null);
                            }
                            else
                            {
                                objNew.GetType().GetProperty(prop.Name).SetValue(objNew, dt.Rows[0][prop.Name], null);
                            }
                        }
                        else
                        {
                            objNew.GetType().GetProperty(prop.Name).SetValue(objNew, dt.Rows[0][prop.Name], null);
                        }
                    }
                }

                return objNew;
            }
            catch (System.Exception error)
            {
                throw error;
            }
        }

        /// <summary>
        /// Returns false for the three property names below, which the readers then never fill, and
        /// true for any other name; the comparison is exact and case-sensitive.
        /// </summary>
        internal static bool GetExcludePropertyState(string vstrPropertyName, bool vblnInsert)
        {
            bool blnPass = true;

            try
            {
                if(vstrPropertyName == "lngWFKRegistration")
                {
                    blnPass = false;
                }

                if(vstrPropertyName == "lngenmRowState" || vstrPropertyName == "lngenmRowSyncState")
                {
                    blnPass = false;
                }
            }
            catch (System.Exception error)
            {
                throw error;
            }

            return blnPass;
        }

        /// <summary>
        /// Writes into the row passed in and returns that same row. Columns with no matching
        /// property keep their current values.
        /// </summary>
        public static System.Data.DataRow PopulateDataRowFromObject(System.Data.DataRow dr, Object obj, bool vblnInsert)
        {
            try
            {
                System.Collections.Generic.Dictionary<string, System.Reflection.PropertyInfo> objEntityFields = new System.Collections.Generic.Dictionary<string, System.Reflection.PropertyInfo>();

                // Keys are property names; Dictionary.Add throws if the type exposes two
                // properties with the same name.
                foreach (var prop in obj.GetType().GetProperties())
                {
                    var objProperty = prop;

                    objEntityFields.Add(objProperty.Name, objProperty);
                }

                foreach (System.Data.DataColumn dc in dr.Table.Columns)
                {
                    string strPropertyName = dc.ColumnName;

                    //Replace dates at or before the default value with the old default
                    if (strPropertyName.StartsWith("dtm"))
                    {
                        if (objEntityFields.ContainsKey(strPropertyName))
                        {
                            var objProperty = objEntityFields[strPropertyName];

                            // A null property value converts to DateTime.MinValue, which is at or
                            // before any default, so an unset date is also written as the old
                            // default. Dates after the default fall through to the general copy
                            // below.
                            DateTime dtmTemp = Convert.ToDateTime(objProperty.GetValue(obj, null));

                            if (dtmTemp <= GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                dr[strPropertyName] = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE_OLD;

                                // continue stops the general copy below from overwriting the
                                // replacement value.
                                continue;
                            }
                        }
                    }

                    // A cell that is currently DBNull is overwritten too. A value is copied only
                    // when the property type equals the column type exactly.
                    if (objEntityFields.ContainsKey(strPropertyName))
                    {
                        var objProperty = objEntityFields[strPropertyName];

                        // An int property on an Int64 column, for example, fails this test, and
                        // that cell keeps its old value.
                        if (objProperty.PropertyType == dc.DataType)
                        {
                            object objValue = objProperty.GetValue(obj, null);

                            dr[strPropertyName] = Convert.ChangeType(objValue, objProperty.PropertyType);
                        }
                    }
                    else if (objEntityFields.ContainsKey("dec" + strPropertyName.Substring(3)))
                    {
                        //Double Data types
                        var objProperty = objEntityFields["dec" + strPropertyName.Substring(3)];

                        object objValue = objProperty.GetValue(obj, null);

                        // The value keeps the property's type (decimal for decRate) and goes to
                        // the column named dbl plus the suffix, which is the current column only
                        // when its prefix is dbl. No type check is made on this path.
                        dr["dbl" + strPropertyName.Substring(3)] = Convert.ChangeType(objValue, objProperty.PropertyType);
                    }
                }
            }
            catch (System.Exception error)
            {
                throw error;
            }

            return dr;
        }
    }
}
