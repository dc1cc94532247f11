using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;

namespace CYVETO.Framework.WindowsUI.WizardForms
{
	/// <summary>
	/// Gives each menu item of a WizardForm the standard function it performs.
	/// </summary>
	[ProvideProperty("MenuFunction", typeof(Component))]
	public class MenuFunctionProvider : Component, IExtenderProvider
	{
		private readonly Hashtable functions = new Hashtable();
		private string knowledgeBaseUrl;
		private bool generateDefaultToolMenu = true;

		public MenuFunctionProvider(IContainer container)
		{
			container.Add(this);
		}

		public string KnowledgeBaseUrl
		{
			get { return knowledgeBaseUrl; }
			set { knowledgeBaseUrl = value; }
		}

		[DefaultValue(true)]
		public bool GenerateDefaultToolMenu
		{
			get { return generateDefaultToolMenu; }
			set { generateDefaultToolMenu = value; }
		}

		public bool CanExtend(object extendee)
		{
			return extendee is MenuItem || extendee is ToolStripMenuItem;
		}

		public MenuFunctions GetMenuFunction(Component item)
		{
			object function = functions[item];
			return function == null ? MenuFunctions.None : (MenuFunctions)function;
		}

		public void SetMenuFunction(Component item, MenuFunctions function)
		{
			functions[item] = function;
		}
	}
}
