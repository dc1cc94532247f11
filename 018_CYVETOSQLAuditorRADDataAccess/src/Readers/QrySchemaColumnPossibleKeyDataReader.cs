/*
 * A concrete reader with no members of its own; its constructor only calls
 * QrySchemaColumnPossibleKeyDataReaderBase's, which supplies all behaviour.
 */
#region Using Statements
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.Common;
#endregion

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	public class QrySchemaColumnPossibleKeyDataReader : QrySchemaColumnPossibleKeyDataReaderBase
	{
		public QrySchemaColumnPossibleKeyDataReader() : base()
		{
		}
	}
}
