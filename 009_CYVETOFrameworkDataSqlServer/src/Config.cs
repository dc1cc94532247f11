#region Using Directives

using System;

#endregion

namespace CYVETO.Framework.Data.SqlServer
{
	/// <summary>
	/// The configuration settings used by SqlDeployHelper to verify
	/// input options passed from the calling assembly.
	/// </summary>
	[Obsolete("Do not use singleton class Config, please use instance of DBConfig instead.")]
	public class Config : DBConfig
	{
		/// <summary>
		/// Created once in the static constructor, so every caller shares the same settings.
		/// </summary>
		private static Config _config;

		#region Constructor
		private Config()
		{
		}

		static Config()
		{
			_config = new Config();
		}
		#endregion

		/// <summary>
		/// Changes made through this instance are seen everywhere in the process.
		/// </summary>
		public static Config Configuration
		{
			get { return _config; }
		}
	}
}
