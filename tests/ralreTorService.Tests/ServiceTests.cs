using System;
using System.Data.SqlClient;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;
using System.Threading;
using Xunit;

namespace ralreTorService.Tests
{
    /// <summary>
    /// The service under mono-service, from a run folder laid out as 002_ralreTorService/start lays
    /// it out (the shipped RalreTor.xml and WatchFile.xml, the watched folder inforete/ and the links
    /// "inforete\\file"). WatchFolder's timer is its own (2 minutes), so the test waits for it.
    /// </summary>
    public class ServiceTests
    {
        [DllImport("libc")] static extern int symlink(string target, string linkpath);

        static string Src()
        {
            var dir = new DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory);
            while (!Directory.Exists(Path.Combine(dir.FullName, "002_ralreTorService"))) dir = dir.Parent;
            return Path.Combine(dir.FullName, "002_ralreTorService", "src");
        }

        static object Valore(string sql, string p0)
        {
            using (var cn = new SqlConnection("SERVER=127.0.0.1;DATABASE=dbgestionale;UID=sa;PWD=sa;"))
            {
                cn.Open();
                var cmd = cn.CreateCommand();
                cmd.CommandText = sql;
                cmd.Parameters.AddWithValue("@p0", p0);
                return cmd.ExecuteScalar();
            }
        }

        // The partner's files are in the Windows code page (1252). The service runs under a UTF-8
        // locale, where Mono's Encoding.Default is UTF-8 with a byte-order mark.
        [Fact]
        public void StartsUnderMonoServiceAndItsWatchFolderImports()
        {
            string run = Path.Combine(Path.GetTempPath(), "ralretor-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(Path.Combine(run, "inforete"));
            foreach (var f in new[] { "RalreTor.xml", "WatchFile.xml" }) File.Copy(Path.Combine(Src(), f), Path.Combine(run, f));
            foreach (var f in new[] { "Catalogo.DAT", "Update.DAT", "Vendite.DAT" })
                symlink("inforete/" + f, Path.Combine(run, "inforete\\\\" + f));
            string codice = new Random().Next(100000, 999999).ToString() + "777777";
            string riga = codice.PadRight(12) + ("8" + codice).PadRight(13) + "00001" + "RIVISTA DEL SERVIZIO".PadRight(20) +
                          "".PadRight(20) + "N.1".PadRight(8) + "20261215" + "SET" + "04" + "3".PadLeft(7) + "00" + "".PadRight(13) + "0000004";
            File.WriteAllText(Path.Combine(run, "inforete", "Update.DAT"), riga + "\n");
            string accentato = new Random().Next(100000, 999999).ToString() + "888888", venduto = "V" + accentato.Substring(1);
            File.WriteAllText(Path.Combine(run, "inforete", "Catalogo.DAT"), riga.Replace(codice, accentato).Replace("RIVISTA DEL SERVIZIO", "L'ÉCO DELLA MODA".PadRight(20)) + "\r\n", Encoding.GetEncoding(1252));
            File.WriteAllText(Path.Combine(run, "inforete", "Vendite.DAT"), "");
            // one receipt of a newsstand article, not yet exported
            Valore("INSERT INTO ANAARTICOLI_RALRETOR (CODINFORETE, CODARTICOLO) VALUES (@p0, @p0)", venduto);
            Valore("INSERT INTO VENDITE (DATAVENDITA, CODARTICOLO, BARCODE, QTA, IMPORTO, CODAZIENDA) VALUES (NOW(), @p0, @p0, 1, 3, '001')", venduto);

            var psi = new ProcessStartInfo("mono-service",
                "--no-daemon -d:" + run + " -l:" + Path.Combine(run, "service.lock") + " -m:ralreTorTest " +
                Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ralreTorService.exe"))
            { UseShellExecute = false };
            psi.EnvironmentVariables["LC_ALL"] = "C.UTF-8";
            psi.EnvironmentVariables["MONO_EVENTLOG_TYPE"] = "local:" + Path.Combine(run, "eventlog");
            var service = Process.Start(psi);
            try
            {
                // OnStart writes its entry to the event log once mono-service has started the service
                var limite = DateTime.Now.AddSeconds(30);
                Func<bool> avviato = () => Directory.Exists(Path.Combine(run, "eventlog")) &&
                    Directory.GetFiles(Path.Combine(run, "eventlog"), "*.log", SearchOption.AllDirectories)
                             .Any(f => File.ReadAllText(f).Contains("RALRETOR avviato"));
                while (!avviato() && DateTime.Now < limite) Thread.Sleep(200);
                Assert.True(avviato(), "the service did not start");

                // first tick of WatchFolder's 2-minute timer: Update.DAT and Catalogo.DAT imported and
                // emptied, the sale appended to Vendite.DAT
                string vendite = Path.Combine(run, "inforete", "Vendite.DAT");
                limite = DateTime.Now.AddSeconds(150);
                while ((new FileInfo(Path.Combine(run, "inforete", "Update.DAT")).Length > 0 || new FileInfo(vendite).Length == 0) && DateTime.Now < limite) Thread.Sleep(1000);
                Thread.Sleep(1000);
                Assert.Equal(0L, new FileInfo(Path.Combine(run, "inforete", "Update.DAT")).Length);
                Assert.NotNull(Valore("SELECT CODARTICOLO FROM ANAARTICOLI_RALRETOR WHERE CODINFORETE = @p0", codice));
                byte[] dati = File.ReadAllBytes(vendite);
                Assert.Matches(@"^\d{12}", Encoding.ASCII.GetString(dati, 0, Math.Min(12, dati.Length)));
                Assert.Contains(venduto.PadRight(12) + venduto.PadRight(20), Encoding.ASCII.GetString(dati));
                Assert.Equal("L'ÉCO DELLA MODA", ((string)Valore("SELECT DENOMINAZIONE FROM ARTICOLI WHERE CODICE = " +
                    "(SELECT CODARTICOLO FROM ANAARTICOLI_RALRETOR WHERE CODINFORETE = @p0)", accentato)).Trim());
                Assert.False(service.HasExited);
            }
            finally
            {
                if (!service.HasExited) service.Kill();
            }
        }
    }
}
