using System;
using System.Data;

namespace StandIn
{
    /// <summary>
    /// Values for a typed DataSet row's columns in the insert, read, change and delete jobs of the data
    /// layers' tests: each column gets a value of its type that differs from column to column and pass
    /// to pass.
    /// </summary>
    public static class RowValues
    {
        public static object Value(DataColumn vcol, int vintPass)
        {
            int intSeed = vcol.Ordinal + 10 * vintPass;
            switch (Type.GetTypeCode(vcol.DataType))
            {
                case TypeCode.String: return "v" + intSeed;
                case TypeCode.Int32: return intSeed;
                case TypeCode.Int64: return (long)intSeed;
                case TypeCode.Int16: return (short)intSeed;
                case TypeCode.Byte: return (byte)intSeed;
                case TypeCode.Boolean: return vintPass == 1;
                case TypeCode.Double: return intSeed + 0.5;
                case TypeCode.Single: return intSeed + 0.5f;
                case TypeCode.Decimal: return intSeed + 0.25m;
                case TypeCode.DateTime: return new DateTime(2016, 4, 6).AddDays(intSeed);
                default: return vcol.DataType == typeof(byte[]) ? new byte[] { 1, (byte)intSeed } : (object)DBNull.Value;
            }
        }
    }
}
