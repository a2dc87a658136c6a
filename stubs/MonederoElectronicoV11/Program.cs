// Stand-in for MonederoElectronicoV11.exe, the suite's store-credit program. Called as
// "MonederoElectronicoV11.exe SALDOAFAVOR|<account>", it answers "<name>=<balance>" in
// SaldoaFavor.sld beside itself, from its balances file MonederoElectronicoV11.saldos
// (lines "<account>|<name>|<balance>"); an account not listed answers "<account>=0".
using System;
using System.IO;

static class MonederoElectronicoV11
{
    static void Main(string[] args)
    {
        // The till starts it as "<folder>\MonederoElectronicoV11.exe": under Mono "\" does not separate folders.
        string dir = Path.GetDirectoryName(typeof(MonederoElectronicoV11).Assembly.Location.Replace('\\', '/'));
        string[] request = string.Join(" ", args).Split('|');
        string account = request.Length > 1 ? request[1].Trim() : "";
        string answer = account + "=0";
        string balances = Path.Combine(dir, "MonederoElectronicoV11.saldos");
        if (File.Exists(balances))
            foreach (string line in File.ReadAllLines(balances))
            {
                string[] f = line.Split('|');
                if (f.Length == 3 && f[0].Trim() == account)
                    answer = f[1].Trim() + "=" + f[2].Trim();
            }
        File.WriteAllText(Path.Combine(dir, "SaldoaFavor.sld"), answer);
    }
}
