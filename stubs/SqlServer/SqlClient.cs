// Stands in for Microsoft SQL Server and its client (System.Data.SqlClient's SqlConnection,
// SqlCommand, SqlDataAdapter, SqlException), which can't run here: the connection goes to MariaDB
// through MySqlConnector, taking the program's connection string (Data Source, Initial Catalog,
// User ID, Password, Persist Security Info) as it is, and every command text passes through
// TSql.Cevir, which rewrites the few T-SQL forms MariaDB lacks.
using System;
using System.Data;
using MySqlConnector;

namespace SqlServer
{
    public sealed class SqlException : Exception
    {
        public int Number { get; }
        internal SqlException(MySqlException e) : base(e.Message, e) { Number = e.Number; }
    }

    public sealed class SqlConnection : IDisposable
    {
        internal readonly MySqlConnection Baglanti;

        public SqlConnection(string connectionString)
        {
            // Dates a lenient server stored as 0000-00-00 read back as DateTime.MinValue, not as an error.
            var b = new MySqlConnectionStringBuilder(connectionString) { ConvertZeroDateTime = true };
            Baglanti = new MySqlConnection(b.ConnectionString);
        }

        public void Open()
        {
            try { Baglanti.Open(); }
            catch (MySqlException e) { throw new SqlException(e); }
        }

        public void Dispose() => Baglanti.Dispose();
    }

    public sealed class SqlCommand : IDisposable
    {
        internal readonly MySqlCommand Komut;

        public SqlCommand(string commandText, SqlConnection connection)
        {
            Komut = new MySqlCommand(TSql.Cevir(commandText), connection.Baglanti);
        }

        public string CommandText => Komut.CommandText;

        public void AddWithValue(string parameterName, object value) => Komut.Parameters.AddWithValue(parameterName, value);

        public int ExecuteNonQuery()
        {
            try { return Komut.ExecuteNonQuery(); }
            catch (MySqlException e) { throw new SqlException(e); }
        }

        public void Dispose() => Komut.Dispose();
    }

    public sealed class SqlDataAdapter
    {
        private readonly SqlCommand komut;

        public SqlDataAdapter(SqlCommand selectCommand) { komut = selectCommand; }

        public int Fill(DataTable table)
        {
            try { return new MySqlDataAdapter(komut.Komut).Fill(table); }
            catch (MySqlException e) { throw new SqlException(e); }
        }
    }
}
