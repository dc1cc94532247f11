using System.Collections;

namespace CYVETO.Framework.Data.SqlServer
{
	/// <summary>
	/// The script files of one run, in the order they run.
	/// </summary>
	[System.Serializable]
	public class SQLFileCollection : CollectionBase
	{
		public SQLFile this[int index]
		{
			get { return (SQLFile)List[index]; }
		}

		public int Add(SQLFile file)
		{
			return List.Add(file);
		}

		public void Remove(SQLFile file)
		{
			List.Remove(file);
		}
	}
}
