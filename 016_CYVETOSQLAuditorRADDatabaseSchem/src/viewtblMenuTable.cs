/*
 * Maps the viewtblMenu table to enum members, each tagged with its column name and DbType through
 * DatabaseColumn.
 */
using System;
using RAD.AppFramework.Reflection;
using System.Data;
namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
    [DatabaseTable("viewtblMenu")]
    public enum viewtblMenuTable
    {
        /// <summary>
        /// Member values follow declaration order, so MenuID is 0 and LastSelected is 8.
        /// </summary>
        [DatabaseColumn("MenuID", DbType.Int32)]
        MenuID,
        [DatabaseColumn("MenuName", DbType.String)]
        MenuName,
        [DatabaseColumn("Category", DbType.String)]
        Category,
        [DatabaseColumn("ParentMenuID", DbType.Int32)]
        ParentMenuID,
        [DatabaseColumn("Level", DbType.Int32)]
        Level,
        [DatabaseColumn("URL", DbType.String)]
        URL,
        [DatabaseColumn("Description", DbType.String)]
        Description,
        [DatabaseColumn("ImageListIndex", DbType.Int32)]
        ImageListIndex,
        /// <summary>
        /// LastSelected is the only Boolean column and the only one marked AllowDBNull=false.
        /// </summary>
        [DatabaseColumn("LastSelected", DbType.Boolean, AllowDBNull=false)]
        LastSelected       
    }
}
