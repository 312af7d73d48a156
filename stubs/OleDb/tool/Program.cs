// Build-time tool of the OleDb stand-in: "sysdata SRC DEST" hides System.Data's OleDb types, "db SQL... DEST" makes a SQLite database file.
using System;
using System.IO;
using System.Linq;
using Mono.Cecil;
using Mono.Data.Sqlite;

static class Program
{
    static int Main(string[] args)
    {
        var dest = args[args.Length - 1];
        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(dest)));
        if (args[0] == "sysdata")
        {
            using (var asm = AssemblyDefinition.ReadAssembly(args[1]))
            {
                foreach (var type in asm.MainModule.Types.Where(t => t.Namespace == "System.Data.OleDb"))
                    type.IsPublic = false;
                asm.Write(dest);
            }
            return 0;
        }
        if (args[0] == "db")
        {
            var temp = dest + ".tmp";
            File.Delete(temp);
            using (var conn = new SqliteConnection("Data Source=" + temp))
            {
                conn.Open();
                using (var tran = conn.BeginTransaction())
                {
                    foreach (var sqlFile in args.Skip(1).Take(args.Length - 2))
                        using (var cmd = conn.CreateCommand())
                        {
                            cmd.CommandText = File.ReadAllText(sqlFile);
                            cmd.ExecuteNonQuery();
                        }
                    tran.Commit();
                }
            }
            File.Copy(temp, dest, true);
            File.Delete(temp);
            return 0;
        }
        Console.Error.WriteLine("usage: OleDbTool sysdata SRC DEST | db SQLFILE... DEST");
        return 2;
    }
}
