/*
 * Finds assemblies that cannot be loaded anywhere in the reference graph of a given assembly. Test
 * resets the state and then walks the references depth-first with Assembly.Load. Visited full
 * names go into LoadedAssemblyNames; each load failure is recorded against the assembly that
 * referenced it, unless the name is in IgnoreAssemblyNames. Test returns true when no missing
 * assembly was recorded, and ErrorMessage lists each missing assembly with its referrers.
 */
using System;
using System.IO;
using System.Text;
using System.Reflection;
using System.Collections;
using System.Collections.Specialized;
using NUnit.Framework;

namespace CYVETO.Framework.UnitTests
{
	/// <summary>
	/// Summary description for ReferencedAssemblyTester.
	/// </summary>
	public class ReferencedAssemblyTester
	{
		/// <summary>
		/// Maps each missing assembly's full name to an ArrayList of the full names of the
		/// assemblies that reference it.
		/// </summary>
		private Hashtable missingAssemblyMapping = new Hashtable();
		/// <summary>
		/// Stops the recursive walk from visiting an assembly twice, including when references form
		/// a cycle.
		/// </summary>
		private StringCollection loadedAssemblyNames = new StringCollection();
		private StringCollection ignoreAssemblyNames = new StringCollection();

		public ReferencedAssemblyTester()
		{
		}

		public StringCollection LoadedAssemblyNames
		{
			get
			{
				return loadedAssemblyNames;
			}
		}

		public StringCollection IgnoreAssemblyNames
		{
			get
			{
				return ignoreAssemblyNames;
			}
		}

		/// <summary>
		/// Builds a new collection on every read, so changing it has no effect on the tester's
		/// state.
		/// </summary>
		public StringCollection MissingAssemblyNames
		{
			get
			{
				StringCollection result = new StringCollection();
				foreach( string key in missingAssemblyMapping.Keys )
				{
					result.Add(key);
				}
				return result;
			}
		}

		public string ErrorMessage
		{
			get
			{
				StringBuilder msg = new StringBuilder();

				if (missingAssemblyMapping.Keys.Count > 0)
				{
					msg.Append("Missing Referenced Assemblies:");
					msg.Append(Environment.NewLine);
				}

				foreach(string missingAssemblyName in missingAssemblyMapping.Keys)
				{
					msg.Append("Missing Assembly: ");
					msg.Append(missingAssemblyName);
					msg.Append(Environment.NewLine);

					// Format Reference List
					ArrayList list = missingAssemblyMapping[missingAssemblyName] as ArrayList;
					// AddMissingAssembly always stores an ArrayList under each key, so a null here
					// means the map was changed some other way.
					if (list == null)
						throw new Exception("Reference By Assembly Name Array is null");

					foreach (string referencedBy in list )
					{
						msg.Append("  Referenced by: ");
						msg.Append(referencedBy);
						msg.Append(Environment.NewLine);
					}
				}

				return msg.ToString();
			}
		}

		public bool Test(Assembly asm)
		{
			// Both collections are cleared so that results from an earlier call do not carry over.
			loadedAssemblyNames.Clear();
			missingAssemblyMapping.Clear();

			LoadReferencedAssembly(asm);

			return (missingAssemblyMapping.Keys.Count == 0);
		}
 

		private void LoadReferencedAssembly(Assembly asm)
		{
			// Load names
			loadedAssemblyNames.Add(asm.FullName);
			Console.WriteLine(asm.FullName + Environment.NewLine + asm.Location);
		
			// Load referenced asm
			AssemblyName[] referencedAsms = asm.GetReferencedAssemblies();

			foreach(AssemblyName refAsmName in referencedAsms)
			{
				// The check uses the reference's full name; the name added when visiting is the
				// loaded assembly's own full name.
				if (!this.loadedAssemblyNames.Contains(refAsmName.FullName))
				{
					// A name already recorded as missing is not loaded again; only the extra
					// referrer is added to its list.
					if (missingAssemblyMapping.ContainsKey(refAsmName.FullName))
					{
						AddMissingAssembly(refAsmName.FullName,asm.FullName);
					}
					else
					{
						try 
						{
							// Loading succeeds before the recursion, so the walk goes depth-first
							// through each reference that loads.
							Assembly refAsm = Assembly.Load(refAsmName);
							LoadReferencedAssembly(refAsm);
						}
						catch (System.IO.FileNotFoundException )
						{
							// refAsmName does not exists
							AddMissingAssembly(refAsmName.FullName,asm.FullName);
						}
						catch (FileLoadException )
						{
							// could not be loaded
							AddMissingAssembly(refAsmName.FullName,asm.FullName);
						}
					}
				}
			}
		}

		/// <summary>
		/// Names in the ignore list are never recorded, so each later reference to them tries the
		/// load again.
		/// </summary>
		private void AddMissingAssembly(string missingAssemblyName, string referenceByAssemblyName)
		{
			// Check if it is in the ignore list
			if (this.ignoreAssemblyNames.Contains(missingAssemblyName))
				return;

			// Retrieve the array list
			ArrayList list = missingAssemblyMapping[missingAssemblyName] as ArrayList;
			if (list == null)
			{
				list = new ArrayList();
				missingAssemblyMapping[missingAssemblyName] = list;
			}

			// Add to back referencing list
			list.Add(referenceByAssemblyName);
		}
	}
}
