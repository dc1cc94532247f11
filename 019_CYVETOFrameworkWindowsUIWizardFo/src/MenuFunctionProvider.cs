/*
 * Stores a MenuFunctions value for each menu component in a hashtable keyed by that component,
 * next to a knowledge-base URL and a default-tool-menu flag that starts true.
 */
using System.Collections;
using System.ComponentModel;

namespace CYVETO.Framework.WindowsUI.WizardForms
{
	/// <summary>
	/// Gives each menu item of a WizardForm the standard function it performs.
	/// </summary>
	public class MenuFunctionProvider : Component
	{
		private readonly Hashtable functions = new Hashtable();
		private string knowledgeBaseUrl;
		private bool generateDefaultToolMenu = true;

		public MenuFunctionProvider(IContainer container)
		{
			// Joining the container means the container's Dispose also disposes this provider, as
			// WizardForm's Dispose does for its components.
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

		public void SetMenuFunction(Component item, MenuFunctions function)
		{
			// Setting a second function for the same item replaces the first; a null item throws
			// ArgumentNullException from the Hashtable.
			functions[item] = function;
		}
	}
}
