' The product and company that Application.ProductName and CompanyName read: window titles, messages, usage rows.
<Assembly: System.Reflection.AssemblyProduct("CYVETO SQL Auditor")>
<Assembly: System.Reflection.AssemblyCompany("CYVETO")>
