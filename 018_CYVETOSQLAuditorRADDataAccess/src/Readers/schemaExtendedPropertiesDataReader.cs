/*
 * Concrete reader deriving from schemaExtendedPropertiesDataReaderBase that has no members besides
 * a constructor, so all of its behaviour is the base reader's.
 */
using System.Data.SqlTypes;
using System.Data.OleDb;


using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
    {
	/// <summary>
	/// Summary description for schemaExtendedPropertiesDataReader.
	/// </summary>
	public class schemaExtendedPropertiesDataReader : schemaExtendedPropertiesDataReaderBase
		{
		/// <summary>
		/// Calls the base parameterless constructor implicitly and initialises nothing else.
		/// </summary>
		public schemaExtendedPropertiesDataReader()
			{
			}
		}
	}
