// Stand-in for Enterprise Library's SqlDatabase (see Database.cs): the SqlDbType overload of
// AddInParameter and ExecuteXmlReader, over MariaDB.
using System.Data;
using System.Data.Common;
using System.IO;
using System.Text;
using System.Xml;

namespace Microsoft.Practices.EnterpriseLibrary.Data.Sql
{
  public class SqlDatabase : Database
  {
    public SqlDatabase(string connectionString) : base(connectionString) { }

    public void AddInParameter(DbCommand command, string name, SqlDbType dbType, object value)
    {
      DbType type;
      switch (dbType)
      {
        case SqlDbType.Int: type = DbType.Int32; break;
        case SqlDbType.BigInt: type = DbType.Int64; break;
        case SqlDbType.SmallInt: type = DbType.Int16; break;
        case SqlDbType.Bit: type = DbType.Boolean; break;
        case SqlDbType.DateTime: case SqlDbType.SmallDateTime: type = DbType.DateTime; break;
        case SqlDbType.Decimal: case SqlDbType.Money: type = DbType.Decimal; break;
        case SqlDbType.Float: type = DbType.Double; break;
        case SqlDbType.Image: case SqlDbType.VarBinary: case SqlDbType.Binary: type = DbType.Binary; break;
        default: type = DbType.String; break;
      }
      AddParameter(command, name, type, ParameterDirection.Input, 0, value);
    }

    // A procedure that answers FOR XML in SQL Server returns its XML text in the first column here;
    // the rows' texts are read as one XML fragment.
    public XmlReader ExecuteXmlReader(DbCommand command)
    {
      StringBuilder xml = new StringBuilder();
      using (IDataReader reader = ExecuteReader(command))
        while (reader.Read())
          if (!reader.IsDBNull(0))
            xml.Append(reader.GetValue(0));
      return XmlReader.Create(new StringReader(xml.ToString()), new XmlReaderSettings { ConformanceLevel = ConformanceLevel.Fragment });
    }
  }
}
