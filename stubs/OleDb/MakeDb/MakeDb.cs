// Build step (not part of the program): makes a SQLite database file from SQL files, run in
// name order in one transaction. Usage: mono MakeDb.exe <output file> <file.sql>...
using System;
using System.IO;
using Mono.Data.Sqlite;

static class MakeDb
{
    static int Main(string[] args)
    {
        if (args.Length < 2) { Console.Error.WriteLine("usage: MakeDb <output> <file.sql>..."); return 2; }
        string output = args[0], temp = output + ".tmp";
        File.Delete(temp);
        var files = new string[args.Length - 1];
        Array.Copy(args, 1, files, 0, files.Length);
        Array.Sort(files, StringComparer.Ordinal);
        using (var c = new SqliteConnection("Data Source=" + temp + ";Version=3"))
        {
            c.Open();
            using (var tx = c.BeginTransaction())
            {
                foreach (var f in files)
                {
                    using (var cmd = new SqliteCommand(File.ReadAllText(f), c, tx))
                    {
                        try { cmd.ExecuteNonQuery(); }
                        catch (SqliteException e) { Console.Error.WriteLine(f + ": " + e.Message); return 1; }
                    }
                }
                tx.Commit();
            }
            using (var cmd = new SqliteCommand("VACUUM", c)) cmd.ExecuteNonQuery();
        }
        File.Delete(output);
        File.Move(temp, output);
        return 0;
    }
}
