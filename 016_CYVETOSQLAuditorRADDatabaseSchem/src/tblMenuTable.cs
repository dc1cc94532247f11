/*
 * Describes the viewtblMenu view. It maps a menu's Int32 ID, name, category, Int32 parent ID and
 * level, URL, description, image index and a last-selected flag.
 */
using System;
using System.Data;
using RAD.AppFramework.Reflection;

namespace CYVETO.SQLAuditor.RAD.DatabaseSchema
{
 	[DatabaseTable("viewtblMenu")]
	public enum tblMenuTable
	{
        		[DatabaseColumn("MenuID", DbType.Int32)]
		MenuID,
        		[DatabaseColumn("MenuName", DbType.String, Length = 255)]
		MenuName,
        		/// <summary>
        		/// Category is capped at 50, shorter than the 255 used for MenuName and URL.
        		/// </summary>
        		[DatabaseColumn("Category", DbType.String, Length = 50)]
		Category,
        		/// <summary>
        		/// ParentMenuID and Level are Int32 columns, alongside MenuID.
        		/// </summary>
        		[DatabaseColumn("ParentMenuID", DbType.Int32)]
		ParentMenuID,
        		[DatabaseColumn("Level", DbType.Int32)]
		Level,
        		[DatabaseColumn("URL", DbType.String, Length = 255)]
		URL,
        		[DatabaseColumn("Description", DbType.String)]
		Description,
        		[DatabaseColumn("ImageListIndex", DbType.Int32)]
		ImageListIndex,
        		/// <summary>
        		/// LastSelected is the only Boolean here and the only member marked AllowDBNull =
        		/// false.
        		/// </summary>
        		[DatabaseColumn("LastSelected", DbType.Boolean, Length = 2, AllowDBNull = false)]
		LastSelected
	}
}
