/*
 * Exposes three web methods: a fixed greeting, and two queries that each open a new connection to
 * the Northwind database and return rows from Customers as a DataSet.
 */
namespace firstService_vb {
	using System.Data;
	using System.Data.SqlClient;
	using System.Web;
	using System.Web.Services;

	public partial class Service1 : System.Web.Services.WebService {

		public Service1() {
			InitializeComponent();
		}

		[WebMethod]
		public string HelloWorld() {
			return "Hello World";
		}

		[WebMethod]
		public DataSet GetCustomers () {
			SqlConnection myConnection = new SqlConnection("Server=dbserver.example\\NetSDK;Database=Northwind;Integrated Security=SSPI");
			SqlDataAdapter myCommand = new SqlDataAdapter("SELECT * from Customers", myConnection);

			DataSet myDataSet = new DataSet();
			// Fill opens the closed connection itself and closes it again afterwards, and it puts
			// the rows in a table named Customers.
			myCommand.Fill(myDataSet, "Customers");
			return myDataSet;
		}

		[WebMethod]
		public DataSet GetCustomerByID (string ID) {
			SqlConnection myConnection = new SqlConnection("Server=dbserver.example\\NetSDK;Database=Northwind;Integrated Security=SSPI");
			SqlDataAdapter myCommand = new SqlDataAdapter("SELECT * from Customers where CustomerID = @CustomerID", myConnection);
			// The ID is bound as a VarChar(15) parameter rather than spliced into the SQL; an ID
			// with no match returns an empty Customers table.
			myCommand.SelectCommand.Parameters.Add("@CustomerID", SqlDbType.VarChar, 15).Value = ID;

			DataSet myDataSet = new DataSet();
			myCommand.Fill(myDataSet, "Customers");
			return myDataSet;
		}

		protected override void Dispose(bool disposing) {
			if(disposing && components != null) {
				components.Dispose();
			}
			base.Dispose(disposing);		
		}
	}
}
