// Stand-in for RAD.AppFramework.Data: connections, the command factory, the data access object under
// 018's adapters and the typed reader base, all over ADO.NET (System.Data.OleDb for the local data file).
using System;
using System.Data;
using System.Data.Common;
using System.Data.OleDb;

namespace RAD.AppFramework.Data
{
	public delegate void RowUpdatedEventHandler(object sender, RowUpdatedEventArgs e);

	/// <summary>A connection shared by services and adapters, with the transaction it may carry.</summary>
	public class DatabaseConnection
	{
		public DatabaseConnection(IDbConnection connection) { Connection = connection; }

		public IDbConnection Connection { get; private set; }
		public IDbTransaction Transaction { get; private set; }

		public void Open()
		{
			if (Connection.State == ConnectionState.Closed)
				Connection.Open();
		}

		/// <summary>Closes the connection unless a transaction still needs it.</summary>
		public void Close()
		{
			if (Transaction == null && Connection.State != ConnectionState.Closed)
				Connection.Close();
		}
	}

	public abstract class DatabaseAccessObjectFactory
	{
		public abstract IDbConnection CreateConnection();
		public abstract IDbCommand CreateCommand(CommandType commandType);
		public abstract IDataParameter CreateCommandParameter(string name, string sourceColumn, OleDbType type, int size, DataRowVersion version);
		public abstract IDataParameter CreateCommandParameter(string name, OleDbType type, int size, object value);

		public IDbCommand CreateCommand(IDbConnection connection, CommandType commandType)
		{
			IDbCommand command = CreateCommand(commandType);
			command.Connection = connection;
			return command;
		}

		public IDbCommand CreateCommand(DatabaseConnection connection, CommandType commandType)
		{
			IDbCommand command = CreateCommand(connection.Connection, commandType);
			command.Transaction = connection.Transaction;
			return command;
		}

		public IDataParameter CreateCommandParameter(string name, string sourceColumn, OleDbType type)
		{
			return CreateCommandParameter(name, sourceColumn, type, 0, DataRowVersion.Current);
		}

		public IDataParameter CreateCommandParameter(string name, string sourceColumn, OleDbType type, int size)
		{
			return CreateCommandParameter(name, sourceColumn, type, size, DataRowVersion.Current);
		}

		public IDataParameter CreateCommandParameter(string name, string sourceColumn, OleDbType type, DataRowVersion version)
		{
			return CreateCommandParameter(name, sourceColumn, type, 0, version);
		}

		public IDataParameter CreateCommandParameter(string name, OleDbType type, object value)
		{
			return CreateCommandParameter(name, type, 0, value);
		}
	}

	public class OleDbDatabaseAccessObjectFactory : DatabaseAccessObjectFactory
	{
		private readonly string m_ConnectionString;

		public OleDbDatabaseAccessObjectFactory(string connectionString) { m_ConnectionString = connectionString; }

		public override IDbConnection CreateConnection() { return new OleDbConnection(m_ConnectionString); }

		public override IDbCommand CreateCommand(CommandType commandType)
		{
			OleDbCommand command = new OleDbCommand();
			command.CommandType = commandType;
			return command;
		}

		public override IDataParameter CreateCommandParameter(string name, string sourceColumn, OleDbType type, int size, DataRowVersion version)
		{
			OleDbParameter parameter = new OleDbParameter(name, type, size, sourceColumn);
			parameter.SourceVersion = version;
			return parameter;
		}

		public override IDataParameter CreateCommandParameter(string name, OleDbType type, int size, object value)
		{
			OleDbParameter parameter = new OleDbParameter(name, type, size);
			parameter.Value = value ?? DBNull.Value;
			return parameter;
		}
	}

	/// <summary>Base of the generated adapters: fills and updates a DataSet through saved queries.</summary>
	public abstract class DataAccessObject
	{
		/// <summary>Runs the owner's commands and hands each row's update result to the owner's RowUpdated.</summary>
		private class CommandAdapter : DbDataAdapter
		{
			private readonly DataAccessObject m_Owner;
			public CommandAdapter(DataAccessObject owner) { m_Owner = owner; }

			protected override void OnRowUpdated(RowUpdatedEventArgs value)
			{
				if (m_Owner.RowUpdated != null)
					m_Owner.RowUpdated(this, value);
			}
		}

		private DatabaseAccessObjectFactory m_Factory;
		private DatabaseConnection m_Connection;
		private readonly DbDataAdapter m_Adapter;

		protected string InsertCommandName = "";
		protected string UpdateCommandName = "";
		protected string DeleteCommandName = "";
		protected string SelectAllCommandName = "";

		public event RowUpdatedEventHandler RowUpdated;

		protected DataAccessObject() { m_Adapter = new CommandAdapter(this); }

		protected abstract DatabaseAccessObjectFactory CreateDataObjectFactory();

		protected DatabaseAccessObjectFactory DataObjectFactory
		{
			get { return m_Factory ?? (m_Factory = CreateDataObjectFactory()); }
		}

		/// <summary>The connection in use; an adapter given none makes its own.</summary>
		public DatabaseConnection DbConnection
		{
			get { return m_Connection ?? (m_Connection = new DatabaseConnection(DataObjectFactory.CreateConnection())); }
			set { m_Connection = value; }
		}

		protected DbDataAdapter Adapter { get { return m_Adapter; } }
		protected IDbDataAdapter AdapterCommands { get { return m_Adapter; } }

		public void UseConnectionAndTransaction(DatabaseConnection connection)
		{
			DbConnection = connection;
		}

		public virtual int Fill(DataSet dataSetFill) { return 0; }
		public virtual int FillByQuery(DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition) { return 0; }
		public virtual int Update(DataSet dataSetUpdate) { return 0; }

		protected virtual void AddInsertCommandParameters(IDbCommand insertCommand) { }
		protected virtual void AddUpdateCommandParameters(IDbCommand updateCommand) { }
		protected virtual void AddDeleteCommandParameters(IDbCommand deleteCommand) { }

		/// <summary>Fills the DataSet, through the table mappings, with what the command returns.</summary>
		protected int LoadFromCommand(DataSet dataSetFill, IDbCommand command)
		{
			command.Connection = DbConnection.Connection;
			command.Transaction = DbConnection.Transaction;
			AdapterCommands.SelectCommand = command;
			return Adapter.Fill(dataSetFill);
		}
	}

	/// <summary>Base of the generated readers: runs a select command and exposes its current record.</summary>
	public abstract class StronglyTypedDataReader
	{
		protected IDbConnection Connection { get; set; }
		protected IDbCommand CommandSelect { get; set; }
		public IDataReader DataReader { get; private set; }
		protected IDataRecord DataRecord { get { return DataReader; } }

		protected abstract void SetColumnOrdinals();

		/// <summary>Opens the select command's reader; true when it stands on a first record.</summary>
		protected bool OpenReader()
		{
			if (CommandSelect.Connection.State == ConnectionState.Closed)
				CommandSelect.Connection.Open();
			DataReader = CommandSelect.ExecuteReader();
			SetColumnOrdinals();
			return DataReader.Read();
		}
	}
}
