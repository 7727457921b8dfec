// Stand-in for Microsoft SQL Server, which these machines do not have. It answers SQL Server's wire protocol
// (TDS 7.x, as the framework's System.Data.SqlClient speaks it under Mono) on 127.0.0.1, so the product's
// unchanged SqlConnection/SqlCommand code talks to it. T-SQL is parsed with Microsoft's ScriptDom parser and
// run on SQLite, one file per database (<data>/<name>.sqlite). It covers the T-SQL the product sends: its
// stored procedures, the upgrade statements of the database upgrade, and the inline SQL of its parts.
//
//   dotnet SqlServer.dll --data DIR [--port N] [--create NAME=FOLDER]... [--init NAME=FOLDER]...
//
// --create NAME=FOLDER makes database NAME afresh from the .sql files in FOLDER (in name order, GO-separated
// batches); --init does the same only when NAME does not exist yet. Without --port it exits after that.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;

namespace SqlServerStandIn
{
    static class Program
    {
        static int Main(string[] args)
        {
            string data = null; int port = 0;
            var make = new List<(string db, string folder, bool fresh)>();
            for (int i = 0; i + 1 < args.Length; i += 2)
            {
                switch (args[i])
                {
                    case "--data": data = args[i + 1]; break;
                    case "--port": port = int.Parse(args[i + 1]); break;
                    case "--create": case "--init":
                        var kv = args[i + 1].Split('=', 2);
                        make.Add((kv[0], kv[1], args[i] == "--create")); break;
                    default: return Usage();
                }
            }
            if (data == null || args.Length % 2 != 0) return Usage();
            data = Path.GetFullPath(data);
            Directory.CreateDirectory(data);
            foreach (var (db, folder, fresh) in make)
            {
                string file = Session.FileOf(data, db);
                if (!fresh && File.Exists(file)) continue;
                if (!Directory.Exists(folder)) { Console.Error.WriteLine($"{folder}: no such folder"); return 1; }
                foreach (var suffix in new[] { "", "-wal", "-shm" }) File.Delete(file + suffix);
                using var s = new Session(data, 1, new TdsWriter());
                s.CreateDatabase(db);
                s.Login(db);
                foreach (var sql in Directory.GetFiles(folder, "*.sql").OrderBy(f => f, StringComparer.Ordinal))
                {
                    try { s.RunFile(File.ReadAllText(sql)); }
                    catch (Exception e)
                    {
                        Console.Error.WriteLine($"{sql}: {Session.Map(e).Message}");
                        return 1;
                    }
                }
                Console.WriteLine($"database {db} created from {folder}");
            }
            if (port == 0) return 0;
            new TdsServer(data, port).Run();
            return 0;
        }

        static int Usage()
        {
            Console.Error.WriteLine("usage: SqlServer --data DIR [--port N] [--create NAME=FOLDER]... [--init NAME=FOLDER]...");
            return 2;
        }
    }
}
