// Stand-in for RAD.AppFramework.QueryObjects: a query over one table or view, written as SQL by its builder.
using System.Data;

namespace RAD.AppFramework.QueryObjects
{
	/// <summary>Writes the SQL of a query in the dialect of the local data file (Access/Jet).</summary>
	public class AccessQueryBuilder
	{
		internal string BuildSelect(string tableName)
		{
			return "SELECT * FROM [" + tableName + "]";
		}
	}

	public class Query
	{
		private readonly AccessQueryBuilder m_Builder;
		private string m_TableName = "";

		public Query(AccessQueryBuilder builder) { m_Builder = builder; }

		public string TableName
		{
			get { return m_TableName; }
			set { m_TableName = value ?? ""; }
		}

		/// <summary>Makes the command a text command that runs this query.</summary>
		public void BuildCommand(IDbCommand command)
		{
			command.CommandType = CommandType.Text;
			command.CommandText = m_Builder.BuildSelect(TableName);
		}
	}
}
