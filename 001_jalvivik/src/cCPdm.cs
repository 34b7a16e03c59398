using System;
using System.Data.SqlClient;
using System.IO;
using Mono.Data.Sqlite;
using System.Windows.Forms;

namespace jalvivik
{
    /// <summary>
    /// Static helpers that open the application's local SQLite databases and read exchanger data;
    /// each opened connection belongs to the caller, who must close it.
    /// </summary>
    public class cCPdm
    {
        /// <summary>
        /// Zwraca połączenie z domyślną bazą całej aplikacji
        /// </summary>
        public static SqliteConnection Conn()
        {
            string c = "Data Source=";

            // The database file is looked up next to the executable; when it is missing (or empty)
            // it is made there from the script welvavex.sql that ships beside this library (in the
            // application folder).
            string s = Application.StartupPath;
            s = Path.Combine(s, "welvavex.mdb");

            SqliteConnection conn = new SqliteConnection(c + s);
            try
            {
                conn.Open();
                if (Convert.ToInt32(new SqliteCommand("select count(*) from sqlite_master", conn).ExecuteScalar()) == 0)
                {
                    new SqliteCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "welvavex.sql")), conn).ExecuteNonQuery();
                }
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
            SqliteConnection conn;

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

            // SQLite binds parameters by name, so each placeholder has a parameter of the same name.
            SqliteCommand comm = new SqliteCommand("select * from RC where A_mm = @A_mm and L_mm = @L_mm", conn);
            comm.Parameters.AddWithValue("@A_mm", A_mm);
            comm.Parameters.AddWithValue("@L_mm", L_mm);

            SqliteDataReader reader;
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
        public static SqliteConnection ConnKlienci()
        {
            string c = "Data Source=";
            string s = Application.StartupPath;
            s = Path.Combine(s, "klienci.mdb");

            SqliteConnection conn = new SqliteConnection(c + s);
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
