// Sustituto de AltaTitularELLEZA.exe, el alta de titulares de clientes. La caja (InfoCliente, F2/F3)
// lo arranca con un argumento "<cliente>|BILL_TO|<referencia>" o "<cliente>|SHIP_TO|"; este solo
// anota ese renglón en AltaTitularELLEZA.log junto a sí mismo y termina.
using System;
using System.IO;

static class Program
{
    static void Main(string[] args)
    {
        // La caja lo arranca como "<carpeta>\AltaTitularELLEZA.exe": bajo Mono la "\" no separa carpetas.
        string carpeta = Path.GetDirectoryName(typeof(Program).Assembly.Location.Replace('\\', '/'));
        File.AppendAllText(Path.Combine(carpeta, "AltaTitularELLEZA.log"), string.Join(" ", args) + Environment.NewLine);
    }
}
