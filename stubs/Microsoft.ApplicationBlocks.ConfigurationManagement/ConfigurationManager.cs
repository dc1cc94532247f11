// Stand-in for the Microsoft.ApplicationBlocks.ConfigurationManagement ConfigurationManager: Items is a
// settings store kept across runs in an XML file in the user's application-data folder
// (<application data>/<product name>/Configuration.xml); every change is written at once.
using System;
using System.Collections;
using System.IO;
using System.Windows.Forms;
using System.Xml;

namespace Microsoft.ApplicationBlocks.ConfigurationManagement
{
	public sealed class ConfigurationManager
	{
		private ConfigurationManager() {}

		private static ConfigurationItems items;

		/// <summary>
		/// The block's Items goes through the handler and storage provider named in the
		/// application's configuration file; here one fixed XML file is used and no configuration
		/// is read.
		/// </summary>
		public static Hashtable Items
		{
			get
			{
				if (items == null) items = new ConfigurationItems(Path.Combine(Path.Combine(
					Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Application.ProductName), "Configuration.xml"));
				return items;
			}
		}

		private sealed class ConfigurationItems : Hashtable
		{
			private readonly string fileName;

			public ConfigurationItems(string fileName)
			{
				this.fileName = fileName;
				if (!File.Exists(fileName)) return;
				XmlDocument document = new XmlDocument();
				document.Load(fileName);
				foreach (XmlElement item in document.DocumentElement.ChildNodes)
					base[item.GetAttribute("key")] = item.InnerText;
			}

			public override object this[object key]
			{
				get { return base[key]; }
				set { base[key] = value; Save(); }
			}

			private void Save()
			{
				XmlDocument document = new XmlDocument();
				document.AppendChild(document.CreateElement("configuration"));
				foreach (DictionaryEntry entry in this)
				{
					if (entry.Value == null) continue;
					XmlElement item = document.CreateElement("item");
					item.SetAttribute("key", entry.Key.ToString());
					item.InnerText = entry.Value.ToString();
					document.DocumentElement.AppendChild(item);
				}
				Directory.CreateDirectory(Path.GetDirectoryName(fileName));
				document.Save(fileName);
			}
		}
	}
}
