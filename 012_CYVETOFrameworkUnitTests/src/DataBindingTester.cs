/*
 * Checks the data bindings of every form in an assembly. Each Form subclass that has a public
 * parameterless constructor is created, and its control tree is walked recursively. Each binding
 * is then checked three ways: the bound property must exist on the control; for a DataSet,
 * DataView or DataTable source the table and column must exist; for any other source the bound
 * field must be a property of the object, or of the first item in a list. Problems are written to
 * the inherited ErrorWriter and also traced per form. AssertTest turns a failed run into an NUnit
 * failure.
 */
using System;
using System.Collections;
using System.Data;
using System.Reflection;
using System.Windows.Forms;
using NUnit.Framework;

namespace CYVETO.Framework.UnitTests
{
	/// <summary>
	/// Summary description for DataBindingTester.
	/// </summary>
	public class DataBindingTester  : BaseTester
	{
		public DataBindingTester()
		{
		}

		public void AssertTest(Assembly asm)
		{
			if(!Test(asm))
			{
				Assert.Fail(
					"Invalid DataBinding found." +
					Environment.NewLine +
					ErrorMessage
					);
			}
		}

		public bool Test(Assembly asm)
		{
			return Test(asm.GetTypes());
		}

		public bool Test(Type[] types)
		{
			// set base form type
			Type baseFrmType = typeof(Form);
			
			// Errors from an earlier run are discarded so that ErrorMessage reports only this
			// call.
			ClearError();
			bool success = true;

			foreach(Type t in types)
			{
				if(t.IsSubclassOf(baseFrmType))
				{
					// Looks only for a public constructor without parameters; form types without
					// one are skipped and not reported.
					ConstructorInfo constInfo = t.GetConstructor(Type.EmptyTypes);
					if(constInfo != null)
					{
						try 
						{			
							Form frm = (Form)constInfo.Invoke(null);

							System.Diagnostics.Trace.Write("Validate Bindings on Form: ");
							System.Diagnostics.Trace.Write(t.FullName);

							if (ValidateControl(frm))
							{
								System.Diagnostics.Trace.WriteLine(" ... Passed.");	
							}
							else
							{
								success = false;
								System.Diagnostics.Trace.WriteLine(" ... Failed.");
							}
						}
						catch(TargetInvocationException)
						{
							// An exception thrown inside a form's constructor arrives wrapped as
							// TargetInvocationException. The form is recorded as a failure and the
							// loop goes on to the next type.
							success = false;
							ErrorWriter.WriteLine("Cannot instantiate {0}", t.FullName);
							System.Diagnostics.Trace.WriteLine(" ... Failed.");
						}						
					}
				}
			}

			return success;
		}

		/// <summary>
		/// Visits every binding and every child control without stopping at the first failure, so a
		/// single run collects all binding errors in the tree.
		/// </summary>
		protected bool ValidateControl(Control c)
		{
			bool success = true;

			// validate all the binding
			foreach(Binding b in c.DataBindings)
			{
				if(!ValidateBinding(b))
				{
					success = false;
				}
			}

			// validate bindings on child control
			foreach(Control control in c.Controls)
			{
				if(!ValidateControl(control))
				{
					success = false;
				}
			}

			return success;
		}

		protected bool ValidateBinding(Binding b)
		{
			// A binding with no data source has nothing to check against and counts as valid.
			if (b.DataSource == null)
				return true;

			Type controlType = b.Control.GetType();

			// Validate if the property exists
			PropertyInfo pi = controlType.GetProperty(b.PropertyName);
			if (pi == null)
			{
				ErrorWriter.WriteLine("Invalid Binding {0}.{1}: Property does not exists.",b.Control.Name,b.PropertyName);
				return false;
			}


			// ADO.NET sources are checked through their table schema. Every other source is
			// checked by reflecting over the bound object's type.
			if (b.DataSource is DataSet || b.DataSource is DataView || b.DataSource is DataTable)
			{
				return ValidateDataBinding(b);
			}
			else  
			{
				return ValidateObjectBinding(b);
			}
		}

		protected bool ValidateDataBinding(Binding b)
		{
			DataTable dt = null;

			if (b.DataSource is DataSet)
			{
				DataSet ds = (DataSet)b.DataSource;
				BindingMemberInfo memInfo = b.BindingMemberInfo;

				// For a DataSet, the data member splits into a path and a field. For example,
				// Orders.CustomerID gives BindingPath Orders, which is used as the table name
				// here, and BindingField CustomerID.
				string tableName = memInfo.BindingPath;
				if (ds.Tables.Contains(tableName))
				{
					dt = ds.Tables[tableName];
				}
				else
				{
					ErrorWriter.WriteLine("Invalid Binding {0}.{1}: Table {2} does not exists.", b.Control.Name, b.PropertyName, tableName);
					return false;
				}
			}
			else if (b.DataSource is DataView)
			{
				dt = ((DataView)b.DataSource).Table;
			}
			else if (b.DataSource is DataTable)
			{
				dt = (DataTable)b.DataSource;
			}
			else
			{
				throw new ArgumentException("Binding.DataSource is not of type DataSet, DataView or DataTable.","b");
			}

			if (dt != null)
			{
				// A column name that does not exist gives null from the Columns indexer, which is
				// reported here as a missing column.
				DataColumn dc = dt.Columns[b.BindingMemberInfo.BindingField];
				if (dc == null)
				{
					ErrorWriter.WriteLine("Invalid Binding {0}.{1}: Column {2} does not exists in table {3}.",b.Control.Name,b.PropertyName,b.BindingMemberInfo.BindingField, dt.TableName);
					return false;
				}
			}

			return true;
		}

		protected bool ValidateObjectBinding(Binding b)
		{
			object o = b.DataSource;

			IList coll = o as IList;
			if (coll != null)
			{
				// An empty list has no item whose type can be inspected, so the binding passes.
				if (coll.Count == 0)
					return true;

				// Only the first item's type is checked. For a list of objects bound to Name, that
				// is the first object's Name property.
				o = coll[0];
			}

			Type objectType = o.GetType();

			PropertyInfo propInfo = objectType.GetProperty(b.BindingMemberInfo.BindingField);
			if (propInfo == null)
			{
				ErrorWriter.WriteLine("Invalid Binding {0}.{1}: Property {2} does not exists on data source of type {3}.",b.Control.Name,b.PropertyName,b.BindingMemberInfo.BindingField, objectType.Name);
				return false;
			}

			return true;
		}
	}
}
