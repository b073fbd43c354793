/*
 * Reads one column of a table over an ADO connection into an object array when the object is
 * constructed, then exposes the array's length, first element and last element as properties. All
 * database work happens in the constructor, which closes the recordset and connection before
 * returning, so the properties only read or write the in-memory array.
 */
using System;
using ADODB;
using System.Reflection;

namespace PropertiesDemoLibrary
{
    public class MyArrayPropertyProcedures
    {
        private object[] ary_obj1 = null;
        int My_int1 = 0;

        public MyArrayPropertyProcedures(string TblName, int ColNumber)
        {
            ADODB.Connection conn = new ADODB.Connection();
            ADODB.Recordset rst = new ADODB.Recordset();

            conn.Open(
                @"Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb;",
                @"Admin", @"", -1);

            rst.ActiveConnection = conn;
            rst.Open(TblName, Type.Missing, CursorTypeEnum.adOpenKeyset,
                LockTypeEnum.adLockOptimistic, -1);
            // The array is sized from the row count, and the loop fills it by index My_int1
            // starting at 0 while walking to EOF; a 3-row table fills slots 0, 1 and 2.
            ary_obj1 = new object[rst.RecordCount];

            while (!rst.EOF)
            {
                ary_obj1[My_int1] = rst.Fields[ColNumber].Value;
                ++My_int1;
                rst.MoveNext();
            }
            rst.Close();
            conn.Close();
        }

        public int MyArrayLength
        {
            get
            {
                return ary_obj1.GetLength(0);
            }
        }

        public object MyArrayFirst
        {
            get
            {
                // Needs at least one row; the setter changes only the array slot, not the
                // database.
                return ary_obj1[0];
            }
            set
            {
                ary_obj1[0] = value;
            }
        }

        public object MyArrayLast
        {
            get
            {
                return ary_obj1[ary_obj1.GetUpperBound(0)];
            }
        }

    }
}
