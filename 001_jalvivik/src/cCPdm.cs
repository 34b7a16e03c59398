using System;
using System.Data.SqlClient;
using System.Data.OleDb;
using System.Windows.Forms;

namespace jalvivik
{
    /// <summary>
    /// Static helpers that open the application's local Access databases and read exchanger data;
    /// each opened connection belongs to the caller, who must close it.
    /// </summary>
    public class cCPdm
    {
        /// <summary>
        /// Zwraca połączenie z domyślną bazą całej aplikacji
        /// </summary>
        public static System.Data.OleDb.OleDbConnection Conn()
        {
            string c = "Provider=Microsoft.Jet.OLEDB.4.0;"
                     + "Persist Security Info=True;"
                     + "Jet OLEDB:Database Password=DB_PASSWORD;"
                     + "Data Source=";

            // The database file is looked up next to the executable, so it has to ship in the
            // startup folder.
            string s = Application.StartupPath;
            s += "\\welvavex.mdb";

            System.Data.OleDb.OleDbConnection conn = new System.Data.OleDb.OleDbConnection(c + s);
            try
            {
                conn.Open();
            }
            catch (Exception x)
            {
                // Rethrowing with "throw x" restarts the stack trace at this line.
                throw x;
            }

            return conn;
            }

        /// <summary>
        /// Zwraca dane z bazy dla RC
        /// </summary>
        public static cRC_dane RCCzytajDaneWymiennika(int A_mm, double L_mm)
        {
            cRC_dane daneWymiennika = new cRC_dane();
            System.Data.OleDb.OleDbConnection conn;

            try
            {
                conn = cCPdm.Conn();
            }
            catch (Exception exc)
            {
                // Open failures are rewrapped with a bilingual English/Polish prefix; only the
                // inner message survives.
                throw new Exception("Database error/Błąd otwarcia bazy danych: " + exc.Message);
            }

            // OLE DB binds parameters by position, not by name, so the AddWithValue calls must
            // stay in the placeholder order.
            System.Data.OleDb.OleDbCommand comm = new System.Data.OleDb.OleDbCommand("select * from RC where A_mm = @A_mm and L_mm = @Lmm", conn);
            comm.Parameters.AddWithValue("@A_mm", A_mm);
            comm.Parameters.AddWithValue("@L_mm", L_mm);

            System.Data.OleDb.OleDbDataReader reader;
            reader = comm.ExecuteReader();
            
            // Only the first matching row is used; any further rows for the same size and length
            // are ignored.
            if (reader.Read())
            {
                // Direct casts require these columns to hold Double and Integer values; a null or
                // other type throws.
                daneWymiennika.a = (double)reader["a"];
                daneWymiennika.b = (double)reader["b"];
                daneWymiennika.c = (double)reader["c"];
                daneWymiennika.d = (double)reader["d"];
                daneWymiennika.e = (double)reader["e"];
                daneWymiennika.V_min = (int)reader["V_min"];
                daneWymiennika.V_max = (int)reader["V_max"];
            }
            else
            {
                conn.Close();
                throw new Exception("No data for exhanger in database/Brak danych wymiennika w bazie");
            }

            conn.Close();

            return daneWymiennika;
        }

        /// <summary>
        /// Returns database connection
        /// </summary>
        public static System.Data.OleDb.OleDbConnection ConnKlienci()
        {
            string c = "Provider=Microsoft.Jet.OLEDB.4.0;"
                     + "Persist Security Info=True;"
                     + "Jet OLEDB:Database Password=CLIENTS_DB_PASSWORD;"
                     + "Data Source=";
            string s = Application.StartupPath;
            s += "\\klienci.mdb";

            System.Data.OleDb.OleDbConnection conn = new System.Data.OleDb.OleDbConnection(c + s);
            try
            {
                conn.Open();
            }
            catch (Exception x)
            {
                throw x;
            }

            return conn;
        }
    }
}
