// Build tool of the OleDb stand-in (stubs/System.Data.OleDb), run under mono:
//   OleDbStandInTool.exe rewrite <reference System.Data.dll> <copy.dll>
//     writes a copy of the reference assembly whose System.Data.OleDb types are moved to the namespace
//     System.Data.OleDb.Moved, so that projects compile their OleDb calls against the stand-in.
//   OleDbStandInTool.exe <script.sql> <file.mdb>
//     makes the data file anew by running the Jet SQL script through the stand-in's OleDb classes.
// Script format: each statement ends with ';' at the end of a line; a line starting with '--' is a comment.
// Statements: CREATE TABLE (Jet types, COUNTER, CONSTRAINT ... PRIMARY KEY), CREATE [UNIQUE] INDEX,
// CREATE VIEW name AS SELECT ... (a saved query without parameters),
// CREATE PROCEDURE name (@p1 TYPE, @p2 TYPE) AS SELECT|INSERT|UPDATE|DELETE ... (a saved query with parameters,
// named in the body, bound by position), INSERT INTO ... VALUES (...).
extern alias standin;

using System;
using System.IO;
using System.Text;
using Mono.Cecil;
using OleDbCommand = standin::System.Data.OleDb.OleDbCommand;
using OleDbConnection = standin::System.Data.OleDb.OleDbConnection;

internal static class Program
{
    private static int Main(string[] args)
    {
        if (args.Length == 3 && args[0] == "rewrite")
        {
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(args[2])));
            using (ModuleDefinition module = ModuleDefinition.ReadModule(args[1]))
            {
                foreach (TypeDefinition type in module.Types)
                    if (type.Namespace == "System.Data.OleDb") type.Namespace = "System.Data.OleDb.Moved";
                module.Write(args[2]);
            }
            return 0;
        }
        if (args.Length != 2)
        {
            Console.Error.WriteLine("usage: OleDbStandInTool.exe rewrite <System.Data.dll> <out.dll> | <script.sql> <file.mdb>");
            return 2;
        }
        string file = Path.GetFullPath(args[1]);
        File.WriteAllBytes(file, new byte[0]);
        int number = 0;
        string statement = "";
        using (var connection = new OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + file))
        {
            connection.Open();
            var transaction = connection.BeginTransaction();
            var text = new StringBuilder();
            foreach (string line in File.ReadAllLines(args[0]))
            {
                if (line.TrimStart().StartsWith("--")) continue;
                text.AppendLine(line);
                if (!line.TrimEnd().EndsWith(";")) continue;
                statement = text.ToString();
                text.Clear();
                number++;
                try
                {
                    new OleDbCommand(statement, connection) { Transaction = transaction }.ExecuteNonQuery();
                }
                catch (Exception e)
                {
                    Console.Error.WriteLine("{0}: statement {1} failed: {2}\n{3}", args[0], number, e.Message, statement.Trim());
                    connection.Close();
                    File.Delete(file);
                    return 1;
                }
            }
            transaction.Commit();
        }
        Console.WriteLine("{0}: {1} statements", file, number);
        return 0;
    }
}
