/*
 * A concrete reader with no members of its own; all column mapping, queries and null checks come
 * from the base reader it extends.
 */
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
   public class qrySchemaRelationColumnListReferencedDataReader : Base.qrySchemaRelationColumnListReferencedDataReaderBase
   {
      public qrySchemaRelationColumnListReferencedDataReader() : base()
      {
      }
   }
}
