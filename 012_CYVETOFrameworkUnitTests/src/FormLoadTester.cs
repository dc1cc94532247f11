using System;
using System.Text;
using System.Collections;
using System.Windows.Forms;
using System.Reflection;
using NUnit.Framework;

namespace CYVETO.Framework.UnitTests
{
	/// <summary>
	/// Summary description for FormLoadTester.
	/// </summary>
	public class FormLoadTester
	{
		/// <summary>
		/// Maps the form type full name to its measured show time; a type is added at most once per
		/// Test call.
		/// </summary>
		private Hashtable slowForms = new Hashtable();

		private TimeSpan timeLimit = new TimeSpan(0,0,0,5,0);

		public FormLoadTester()
		{
		}

		public string ErrorMessage
		{
			get
			{
				StringBuilder msg = new StringBuilder();

				if (slowForms.Keys.Count > 0)
				{
					msg.Append("Forms that took longer than ");
					msg.Append( timeLimit.TotalSeconds );
					msg.Append("s to load:");
					msg.Append(Environment.NewLine);
				}

				foreach(string frmName in slowForms.Keys)
				{
					msg.Append("Form Name: ");
					msg.Append(frmName);
					msg.Append( "[" );
					msg.Append( ((TimeSpan)slowForms[frmName]).TotalSeconds );
					msg.Append( " s]" );
					msg.Append(Environment.NewLine);
				}

				return msg.ToString();
			}
		}

		/// <summary>
		/// Only types whose base type chain includes a class that derives directly from Form are
		/// checked, so Form itself and its direct subclasses are skipped.
		/// </summary>
		public bool Test(Assembly asm,TimeSpan timeLimit)
		{
			Form baseForm = new Form();
			this.timeLimit = timeLimit;
			slowForms.Clear();

			Type[] types = asm.GetTypes();
			
			foreach(Type frmType in types)
			{
				// Find form which is subclass of Form
				for(Type t = frmType.BaseType; t != null; t = t.BaseType)
				{
					// t is the first class after Form in the inheritance chain
					if (t.BaseType == baseForm.GetType())
					{
						// Create form
						ConstructorInfo cons = frmType.GetConstructor(Type.EmptyTypes);
						if (cons == null)
						{
							break;
						}
						// Needs a public parameterless constructor; a type without one is
						// skipped.
						Form frm = (Form)cons.Invoke(new object[0]);
						// Measures only Show, not construction, using wall-clock time.
						DateTime start = System.DateTime.Now;
						frm.Show();
						DateTime end = System.DateTime.Now;
						frm.Dispose();

						// check time
						TimeSpan span = end - start;
						// With a 5 s limit, a form taking exactly 5 s passes; only longer spans
						// are recorded.
						if (span > timeLimit)
						{
							this.slowForms.Add(frmType.FullName,span);
						}
						
						break;
					}
				}				
			}
			
			// slowForms is cleared at the start of each call, so only this call's results count here.
			if (slowForms.Count > 0)
			{
				return false;
			}
			else
			{
				return true;
			}
		}		
	}
}
