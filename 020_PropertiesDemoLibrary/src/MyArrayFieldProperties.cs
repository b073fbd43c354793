using System;
using ADODB;

namespace PropertiesDemoLibrary
{
    /// <summary>
    /// Reads one column of a table into an array once, in the constructor, and exposes its length,
    /// first and last values as public fields.
    /// </summary>
    public class MyArrayFieldProperties
    {
        int My_int1 = 0;
        public int MyArrayLength;
        public object MyArrayFirst;
        public object MyArrayLast;
        public MyArrayFieldProperties(string TblName, int ColNumber)
        {
            ADODB.Connection conn = new ADODB.Connection();
            ADODB.Recordset rst = new ADODB.Recordset();
            object[] ary_obj1;

            // The last argument -1 leaves the open mode unspecified, so the connection opens
            // synchronously before the recordset uses it.
            conn.Open(
                @"Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb;",
                @"Admin", @"", -1);

            rst.ActiveConnection = conn;
            rst.Open(TblName, Type.Missing, CursorTypeEnum.adOpenKeyset,
                LockTypeEnum.adLockOptimistic, -1);

            // A keyset cursor is used so RecordCount gives the real row count up front, sizing the
            // array to exactly one slot per row.
            ary_obj1 = new object[rst.RecordCount];

            try
            {
                while (!rst.EOF)
                {
                    // ColNumber is a zero-based field index; a value past the table's column count
                    // fails here.
                    ary_obj1[My_int1] = rst.Fields[ColNumber].Value;
                    ++My_int1;
                    rst.MoveNext();
                }
            }
            finally
            {
                rst.Close();
                conn.Close();
            }

            // Set the public variable
            // MyArrayLength to the length of
            // the array.
            MyArrayLength = ary_obj1.GetLength(0);

            // Set the public variable
            // MyArrayFirst to the value of
            // the first element of the array,
            // or null for an empty table.
            MyArrayFirst = MyArrayLength > 0 ? ary_obj1[0] : null;

            // Set the public variable
            // MyArrayLast to the value of
            // the last element of the array,
            // or null for an empty table.
            MyArrayLast = MyArrayLength > 0 ?
                ary_obj1[ary_obj1.GetUpperBound(0)] : null;

        }
    }
}
