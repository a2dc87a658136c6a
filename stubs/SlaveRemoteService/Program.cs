// Stand-in for SlaveRemoteService.exe, the suite's program that copies a credit note to the
// network folder. The till starts it with one argument "<local xml>|<network xml>"; this copies
// the first file to the second.
using System.IO;

static class Program
{
    static int Main(string[] args)
    {
        var partes = string.Join(" ", args).Split('|');
        if (partes.Length != 2) return 1;
        File.Copy(partes[0], partes[1], true);
        return 0;
    }
}
