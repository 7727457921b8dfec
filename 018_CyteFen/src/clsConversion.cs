/*
 * Copies DataTable or DataRow values into new instances of a given type by reflection, matching
 * each public property to the column of the same name. The list method and the two single-object
 * methods share one loop: create the instance with its parameterless constructor, ask
 * GetExcludePropertyState whether each property may be set, and copy the cell only when it returns
 * true. vblnInsert is passed straight through to that filter, so insert callers also skip lngWPK
 * properties.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Reflection;

namespace CyteFen.Complex
{
    class clsConversion
    {
        /// <summary>
        /// Returns a List of typ built with MakeGenericType, so the IList only accepts typ items;
        /// one new instance is added per row in table order, and an empty table gives an empty
        /// list.
        /// </summary>
        internal static IList PopulateObjectListFromDataTable(
            DataTable dt,
            Type typ,
            bool vblnInsert)
        {
            try
            {
                PropertyInfo[] propInfos;

                Type typGenericList = typeof(List<>); // Type
                Type typListType = typGenericList.MakeGenericType(typ); // Type
                IList lstItems = (IList)Activator.CreateInstance(typListType); // List(Of typ)

                propInfos = typ.GetProperties();

                foreach (DataRow dr in dt.Rows)
                {
                    object objItem = Activator.CreateInstance(typ);

                    foreach (PropertyInfo propInfo in propInfos)
                    {
                        if (GetExcludePropertyState(propInfo.Name, vblnInsert))
                        {
                            // The DataRow indexer needs a column named exactly like the property,
                            // so a missing column throws; every property that passes the filter
                            // must have a matching column.
                            objItem.GetType().GetProperty(propInfo.Name).SetValue(objItem, dr[propInfo.Name], null);
                        }
                    }

                    lstItems.Add(objItem);
                }

                return lstItems;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        internal static object PopulateObjectFromDataRow(
            DataRow dr,
            Type typ,
            bool vblnInsert)
        {
            try
            {
                PropertyInfo[] propInfos;

                object objItem = Activator.CreateInstance(typ);

                propInfos = typ.GetProperties();

                foreach (PropertyInfo propInfo in propInfos)
                {
                    if (GetExcludePropertyState(propInfo.Name, vblnInsert))
                    {
                        objItem.GetType().GetProperty(propInfo.Name).SetValue(objItem, dr[propInfo.Name], null);
                    }
                }

                return objItem;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        internal static object PopulateObjectFromDataTable(
            DataTable dt,
            Type typ,
            bool vblnInsert)
        {
            try
            {
                PropertyInfo[] propInfos;

                object objItem = Activator.CreateInstance(typ);

                propInfos = typ.GetProperties();

                foreach (PropertyInfo propInfo in propInfos)
                {
                    if (GetExcludePropertyState(propInfo.Name, vblnInsert))
                    {
                        // Only the first row is read: further rows are ignored, and an empty table
                        // throws at Rows[0].
                        objItem.GetType().GetProperty(propInfo.Name).SetValue(objItem, dt.Rows[0][propInfo.Name], null);
                    }
                }

                return objItem;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Despite its name, returns true when the property should be copied and false when it must
        /// be skipped. Example: lngWPKItem gives false when vblnInsert is true and true when it is
        /// false, while lngWFKStep gives false either way.
        /// </summary>
        internal static bool GetExcludePropertyState(string vstrPropertyName, bool vblnInsert)
        {
            try
            {
                bool blnPropState = true;

                // portal doesn't have talmevik workflow fields or properties
                if (vstrPropertyName.Contains("lngWFK") || (vstrPropertyName.Contains("lngWPK") && vblnInsert))
                {
                    blnPropState = false;
                }

                if (vstrPropertyName == "lngWFKRegistration")
                {
                    blnPropState = false;
                }

                // Row state properties are never filled from data.
                if (vstrPropertyName == "lngenmRowState" || vstrPropertyName == "lngenmRowSyncState")
                {
                    blnPropState = false;
                }

                return blnPropState;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
    }
}
