/*
 * Reads each employee's first name, last name and home phone from an Access sample database over
 * OLE DB on every page load and binds the rows to the page's data grid. The constructor attaches
 * the Init and Load handlers, so the empty designer setup runs before the query and binding.
 */
using System;
using System.Data;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;
namespace SecurePhoneList
{
    public class Phones : System.Web.UI.Page
    {

        protected virtual System.Web.UI.WebControls.DataGrid DataGrid1 {
            get { return _DataGrid1; }

            set {
                _DataGrid1 = value;
            }

        }

        public Phones()
        {
            this.Load += new System.EventHandler(this.Page_Load);
            this.Init += new System.EventHandler(this.Page_Init);
        }
        #region Web Form Designer generated code

        [System.Diagnostics.DebuggerStepThrough]
        private void InitializeComponent()
        {
        }

        private void Page_Init(System.Object sender, System.EventArgs e)
        {
            InitializeComponent();
        }
        #endregion

        private void Page_Load(System.Object sender, System.EventArgs e)
        {
            string strConnection;
            System.Data.OleDb.OleDbConnection objConn = new System.Data.OleDb.OleDbConnection();
            System.Data.OleDb.OleDbCommand objCmd;
            System.Data.OleDb.OleDbDataAdapter objDA;
            System.Data.DataSet objDS;
            // The Jet 4.0 provider opens .mdb files; the three pieces join into one Data Source
            // path.
            strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;";
            strConnection = strConnection + "Data Source=c:\\Program Files\\Microsoft ";
            strConnection = strConnection + "Office/Office10/Samples/Northwind.mdb";

            objConn.ConnectionString = strConnection;

            objCmd = new System.Data.OleDb.OleDbCommand();
            // HomePhone is aliased so the grid's column is named Phone.
            objCmd.CommandText = "SELECT FirstName, LastName, HomePhone As Phone FROM Employees";
            objCmd.Connection = objConn;

            objDA = new System.Data.OleDb.OleDbDataAdapter();
            objDA.SelectCommand = objCmd;

            objDS = new System.Data.DataSet();
            // Fill opens the closed connection itself and closes it again afterward, storing the
            // rows as the table named Contacts.
            objDA.Fill(objDS, "Contacts");

            // Tables[0] is Contacts, the only table in the new DataSet; without DataBind the grid
            // shows no rows.
            this.DataGrid1.DataSource = objDS.Tables[0];
            this.DataGrid1.DataBind();

        }
        private System.Web.UI.WebControls.DataGrid _DataGrid1;

    }
}
