/*
 * Runs one table's whole life through its business class by reflection. The key that InsertRow or
 * SaveRow writes back into args[1] is what drives the later read, update and delete. Every step is
 * asserted in turn, and the last step requires Get<X>Row to return false once the row is deleted.
 * A failing save shows the class's own messages in the assertion text.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Reflection;
using Xunit;
using static StandIn.RowValues;

namespace CALDATIX.Tests
{
    /// <summary>
    /// The job that nearly every business class does on its table, run as a program runs it: a new
    /// row inserted through InsertRow (SaveRow where the class has no InsertRow), read back through
    /// Get&lt;X&gt;Row, changed through UpdateRow (or SaveRow), read back again, and deleted through
    /// Delete&lt;X&gt;Row. The class's methods and its typed DataSet BELNETIX.dst&lt;X&gt; are found by
    /// the names the business layer gives them.
    /// </summary>
    internal static class RowJob
    {
        public static void InsertReadChangeDelete(string vstrEntity, Action<DataRow> vactFill = null)
        {
            // The true argument to GetType makes a misspelt entity throw here instead of failing
            // later; the '+' in the table name is how reflection names a nested type.
            object objBLL = Activator.CreateInstance(typeof(clsBLLMessage).Assembly.GetType("CALDATIX.cls" + vstrEntity, true));
            Type typTable = typeof(BELNETIX.clsConnection).Assembly.GetType("BELNETIX.dst" + vstrEntity + "+tbl" + vstrEntity + "DataTable", true);
            DataTable dtNew = (DataTable)Activator.CreateInstance(typTable);
            DataRow drNew = dtNew.NewRow();
            string strKey = "lngPK" + vstrEntity;
            // The key is left out of both filling and comparing because InsertRow assigns it.
            List<DataColumn> lsColumns = dtNew.Columns.Cast<DataColumn>().Where(c => c.ColumnName != strKey).ToList();
            foreach (DataColumn col in lsColumns)
            {
                drNew[col] = Value(col, 1);
            }
            // The caller's action runs after the generated values, so anything it sets replaces
            // them.
            vactFill?.Invoke(drNew);

            MethodInfo mthInsert = Method(objBLL, "InsertRow", 3) ?? Method(objBLL, "SaveRow", 3);
            // Reflection writes ref and out values back into this array, which is how the new key
            // reaches args[1].
            object[] args = { drNew, 0, new List<clsBLLMessage>() };
            Assert.True((bool)mthInsert.Invoke(objBLL, args), vstrEntity + ": " + Messages(args[2]));
            int intPK = (int)args[1];
            Assert.True(intPK > 0);

            DataTable dtRead = Read(objBLL, vstrEntity, typTable, intPK);
            Assert.Equal(lsColumns.Select(c => drNew[c]), lsColumns.Select(c => dtRead.Rows[0][c.ColumnName]));

            DataRow drChange = dtRead.Rows[0];
            // A string column is changed if there is one, otherwise an int column, otherwise the
            // first column of any type.
            DataColumn colChange = lsColumns.FirstOrDefault(c => c.DataType == typeof(string)) ?? lsColumns.FirstOrDefault(c => c.DataType == typeof(int)) ?? lsColumns.First();
            drChange[colChange.ColumnName] = Value(colChange, 2);
            MethodInfo mthUpdate = Method(objBLL, "UpdateRow", 2);
            // SaveRow takes the key as its middle argument, while UpdateRow takes only the row and
            // the messages; in both cases the message list is last.
            args = mthUpdate == null ? new object[] { drChange, intPK, new List<clsBLLMessage>() } : new object[] { drChange, new List<clsBLLMessage>() };
            Assert.True((bool)(mthUpdate ?? Method(objBLL, "SaveRow", 3)).Invoke(objBLL, args), vstrEntity + ": " + Messages(args[args.Length - 1]));
            Assert.Equal(Value(colChange, 2), Read(objBLL, vstrEntity, typTable, intPK).Rows[0][colChange.ColumnName]);

            Assert.True((bool)objBLL.GetType().GetMethod("Delete" + vstrEntity + "Row").Invoke(objBLL, new object[] { intPK }));
            Assert.False((bool)objBLL.GetType().GetMethod("Get" + vstrEntity + "Row").Invoke(objBLL, new object[] { intPK, Activator.CreateInstance(typTable) }));
        }

        private static DataTable Read(object vobjBLL, string vstrEntity, Type vtypTable, int vintPK)
        {
            object[] args = { vintPK, Activator.CreateInstance(vtypTable) };
            Assert.True((bool)vobjBLL.GetType().GetMethod("Get" + vstrEntity + "Row").Invoke(vobjBLL, args));
            return (DataTable)args[1];
        }

        private static MethodInfo Method(object vobjBLL, string vstrName, int vintArguments)
        {
            // Matches on both name and argument count and gives null when nothing matches, so the
            // ?? fallbacks can pick SaveRow instead.
            return vobjBLL.GetType().GetMethods().FirstOrDefault(m => m.Name == vstrName && m.GetParameters().Length == vintArguments);
        }

        private static string Messages(object vobjMessages)
        {
            return string.Join("; ", ((List<clsBLLMessage>)vobjMessages).Select(m => m.MessageDescription));
        }
    }
}
