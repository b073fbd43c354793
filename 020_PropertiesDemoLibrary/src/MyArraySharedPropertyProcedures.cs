/*
 * Loads one table column into an object array just like the constructor-argument version, but the
 * table name and column index come from static fields set through the static TblName and ColNumber
 * properties. Those properties must be set before the constructor runs, because it reads whatever
 * values are current at that moment.
 */
using System;
using ADODB;
using System.Reflection;

namespace PropertiesDemoLibrary
{
    public class MyArraySharedPropertyProcedures
    {
        private object[] ary_obj1 = null;
        /// <summary>
        /// Shared by all instances; changing them later does not alter arrays already loaded.
        /// </summary>
        static string m_TblName;
        static int m_ColNumber;
        int My_int1 = 0;

        public MyArraySharedPropertyProcedures()
        {
            ADODB.Connection conn = new ADODB.Connection();
            ADODB.Recordset rst = new ADODB.Recordset();

            conn.Open(
                @"Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb;",
                @"Admin", @"", -1);

            rst.ActiveConnection = conn;
            // With ColNumber 2 and a 5-row table, the array ends up holding the third field of
            // each of the 5 rows.
            rst.Open(m_TblName, Type.Missing, CursorTypeEnum.adOpenKeyset,
                LockTypeEnum.adLockOptimistic, -1);
            ary_obj1 = new object[rst.RecordCount];

            while (!rst.EOF)
            {
                ary_obj1[My_int1] = rst.Fields[m_ColNumber].Value;
                ++My_int1;
                rst.MoveNext();
            }
            rst.Close();
            conn.Close();
        }

        public static string TblName
        {
            get
            {
                return m_TblName;
            }
            set
            {
                m_TblName = value;
            }
        }

        public static int ColNumber
        {
            get
            {
                return m_ColNumber;
            }
            set
            {
                m_ColNumber = value;
            }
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
                // GetUpperBound(0) is length minus one, so a 5-element array returns index 4.
                return ary_obj1[ary_obj1.GetUpperBound(0)];
            }
        }

    }
}
