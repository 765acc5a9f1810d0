// Stand-in for Microsoft Enterprise Library Data (Microsoft.Practices.EnterpriseLibrary.Data), which
// NuGet does not serve. It holds only the members the parts call and hands the work on to
// MySqlConnector against MariaDB, where each SQL Server schema is a database of its own.
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Configuration;
using System.Data;
using System.Data.Common;
using MySqlConnector;

namespace Microsoft.Practices.EnterpriseLibrary.Data
{
  public static class DatabaseFactory
  {
    // Reads the named connection string of the application's configuration.
    public static Database CreateDatabase(string name)
    {
      ConnectionStringSettings settings = ConfigurationManager.ConnectionStrings[name];
      if (settings == null)
        throw new ConfigurationErrorsException("The connection string \"" + name + "\" is not configured.");
      return new Sql.SqlDatabase(settings.ConnectionString);
    }
  }

  public abstract class Database
  {
    readonly string connectionString;

    protected Database(string connectionString)
    {
      this.connectionString = connectionString;
    }

    public DbCommand GetStoredProcCommand(string storedProcedureName)
    {
      return new MySqlCommand(storedProcedureName) { CommandType = CommandType.StoredProcedure };
    }

    public DbCommand GetSqlStringCommand(string query)
    {
      return new MySqlCommand(query) { CommandType = CommandType.Text };
    }

    public void AddInParameter(DbCommand command, string name, DbType dbType, object value)
    {
      AddParameter(command, name, dbType, ParameterDirection.Input, 0, value);
    }

    public void AddOutParameter(DbCommand command, string name, DbType dbType, int size)
    {
      AddParameter(command, name, dbType, ParameterDirection.Output, size, DBNull.Value);
    }

    protected void AddParameter(DbCommand command, string name, DbType dbType, ParameterDirection direction, int size, object value)
    {
      DbParameter parameter = command.CreateParameter();
      parameter.ParameterName = name;
      parameter.DbType = dbType;
      parameter.Direction = direction;
      if (size > 0)
        parameter.Size = size;
      parameter.Value = value ?? DBNull.Value;
      command.Parameters.Add(parameter);
    }

    public int ExecuteNonQuery(DbCommand command)
    {
      using (DbConnection connection = Open(command))
        return command.ExecuteNonQuery();
    }

    public object ExecuteScalar(DbCommand command)
    {
      using (DbConnection connection = Open(command))
        return command.ExecuteScalar();
    }

    // The connection closes with the reader.
    public IDataReader ExecuteReader(DbCommand command)
    {
      DbConnection connection = Open(command);
      try
      {
        return command.ExecuteReader(CommandBehavior.CloseConnection);
      }
      catch
      {
        connection.Dispose();
        throw;
      }
    }

    public DataSet ExecuteDataSet(DbCommand command)
    {
      using (DbConnection connection = Open(command))
      {
        DataSet dataSet = new DataSet();
        using (MySqlDataAdapter adapter = new MySqlDataAdapter((MySqlCommand)command))
          adapter.Fill(dataSet);
        return dataSet;
      }
    }

    protected DbConnection Open(DbCommand command)
    {
      MySqlConnection connection = new MySqlConnection(connectionString);
      connection.Open();
      command.Connection = connection;
      if (command.CommandType == CommandType.StoredProcedure)
        AddOmittedParameters(connection, (MySqlCommand)command);
      return connection;
    }

    // Input parameter names of each procedure, read once.
    static readonly ConcurrentDictionary<string, List<string>> inputParameters = new ConcurrentDictionary<string, List<string>>(StringComparer.OrdinalIgnoreCase);

    // SQL Server lets a call leave out a procedure parameter that has a default; MariaDB needs
    // every one. The procedure's input parameters the command leaves out are sent as NULL.
    static void AddOmittedParameters(MySqlConnection connection, MySqlCommand command)
    {
      List<string> names = inputParameters.GetOrAdd(command.CommandText, procedure =>
      {
        string[] name = procedure.Replace("`", "").Split('.');
        MySqlCommand query = new MySqlCommand("SELECT PARAMETER_NAME FROM information_schema.PARAMETERS WHERE SPECIFIC_SCHEMA = @schema AND SPECIFIC_NAME = @name AND PARAMETER_MODE = 'IN' AND ROUTINE_TYPE = 'PROCEDURE'", connection);
        query.Parameters.AddWithValue("@schema", name.Length > 1 ? name[0] : connection.Database);
        query.Parameters.AddWithValue("@name", name[name.Length - 1]);
        List<string> read = new List<string>();
        using (MySqlDataReader reader = query.ExecuteReader())
          while (reader.Read())
            read.Add("@" + reader.GetString(0));
        return read;
      });
      foreach (string name in names)
        if (!command.Parameters.Contains(name))
          command.Parameters.AddWithValue(name, DBNull.Value);
    }
  }
}
