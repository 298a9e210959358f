/*
 * Runs the built EFH.exe and inspects what it did. CoreSTR is set once, on first use of Helper, by
 * Register. Register finds the solution root, writes the install folder and the Unit Converter
 * path into the registry, and creates the EHF folder. Run starts EFH, answers the expected message
 * boxes in order through Answer and xdotool, and then requires the process to exit. Encrypt and
 * Decrypt call the Cypher routine with key constants read by reflection from EFH.Program. Running
 * and WaitRunning read /proc command lines.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Text;
using System.Threading;
using Microsoft.Win32;
using Xunit;

namespace EFH.Tests
{
    /// <summary>
    /// EFH.exe as a user starts it: a process run with Mono from the install folder (bin/, the
    /// registered CoreSTR), and xdotool to answer the message boxes it shows.
    /// </summary>
    static class Helper
    {
        public static readonly string CoreSTR = Register();

        /// <summary>
        /// Walks up parent folders from the test output folder until one holds Pelronor.sln. The
        /// install folder is that folder's bin/ with a trailing separator, so callers append names
        /// directly, as in CoreSTR + "EFH.exe".
        /// </summary>
        static string Register()
        {
            var dir = new DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory);
            while (!File.Exists(Path.Combine(dir.FullName, "Pelronor.sln"))) dir = dir.Parent;
            string core = Path.Combine(dir.FullName, "bin") + Path.DirectorySeparatorChar;
            Registry.SetValue(@"HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor", "CoreSTR", core);
            Registry.SetValue(@"HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor\Launcher", "Unit Converter", core + "Converter.exe");
            // Mono writes a registry change to disk a few seconds later; EFH reads it from there.
            Registry.LocalMachine.OpenSubKey(@"SOFTWARE\Pelronor\Launcher").Flush();
            Registry.LocalMachine.OpenSubKey(@"SOFTWARE\Pelronor").Flush();
            // Tests install and delete help files here, so the folder must exist; creating it
            // again is harmless.
            Directory.CreateDirectory(core + "EHF");
            return core;
        }

        /// <summary>A fresh folder for the test's files; EFH lower-cases the paths it is given.</summary>
        public static string Folder()
        {
            string folder = Path.Combine("/tmp", "efh_" + Guid.NewGuid().ToString("N").ToLower());
            Directory.CreateDirectory(folder);
            return folder;
        }

        public static Process Start(params string[] args)
        {
            // Every argument is wrapped in double quotes so paths and "Unit Converter" each arrive
            // as one argument; EFH runs from the install folder.
            var start = new ProcessStartInfo("mono", "\"" + CoreSTR + "EFH.exe\" " + string.Join(" ", args.Select(a => "\"" + a + "\"")))
            { UseShellExecute = false, WorkingDirectory = CoreSTR };
            // Asks Mono to map file paths without regard to case.
            start.EnvironmentVariables["MONO_IOMAP"] = "all";
            return Process.Start(start);
        }

        /// <summary>Runs EFH to its end, answering each message box titled in Answers with its key.</summary>
        public static void Run(string[] args, params string[] answers)
        {
            var efh = Start(args);
            foreach (string answer in answers)
            {
                string[] part = answer.Split('|');
                // Answers are handled in order, and each box must appear within Answer's wait.
                // Because of the split on '|', a title cannot contain '|'.
                Assert.True(Answer(part[0], part[1]), "no message box " + part[0]);
            }
            // A box left unanswered keeps EFH open, so the test fails here after 30 seconds.
            Assert.True(efh.WaitForExit(30000));
        }

        static string Xdotool(string args)
        {
            var run = Process.Start(new ProcessStartInfo("xdotool", args) { UseShellExecute = false, RedirectStandardOutput = true });
            // Reads all output before waiting, so a full pipe cannot block xdotool.
            string output = run.StandardOutput.ReadToEnd();
            run.WaitForExit();
            return output.Trim();
        }

        /// <summary>Waits for the window titled Title and presses Keys in it.</summary>
        public static bool Answer(string title, string keys)
        {
            // Up to 60 tries, 500 ms apart, which is about 30 seconds.
            for (int i = 0; i < 60; i++)
            {
                // The title is anchored as a pattern to match the whole window name; if several
                // windows match, the first id is used.
                string window = Xdotool("search --name \"^" + title + "$\"");
                if (window != "")
                {
                    // The pauses let the box settle before it takes focus and let the keys take
                    // effect before EFH continues.
                    Thread.Sleep(300);
                    Xdotool("windowfocus --sync " + window.Split('\n')[0]);
                    Xdotool("key " + keys);
                    Thread.Sleep(300);
                    return true;
                }
                Thread.Sleep(500);
            }
            return false;
        }

        /// <summary>
        /// Loads Cypher.dll from the install folder, the copy EFH itself loads from there.
        /// </summary>
        static Type Cypher(string name) => Assembly.LoadFrom(CoreSTR + "Cypher.dll").GetType(name);

        /// <summary>
        /// Reads a private static string of EFH.Program; for example, kind "EPF" and
        /// "_EncryptPASS_1000" give the field EPF_EncryptPASS_1000.
        /// </summary>
        static string Const(string name) => (string)Assembly.LoadFrom(CoreSTR + "EFH.exe").GetType("EFH.Program")
            .GetField(name, BindingFlags.NonPublic | BindingFlags.Static).GetValue(null);

        public static string Encrypt(string text, string kind = "EPF") =>
            (string)Cypher("Cypher.Pelronor.Functions.Encryption").GetMethod("EF_Encrypt_1000")
                .Invoke(null, new object[] { text, Const(kind + "_EncryptPASS_1000"), Const(kind + "_EncryptSALT_1000"), 128 });

        public static string Decrypt(string text, string kind = "EPF") =>
            (string)Cypher("Cypher.Pelronor.Functions.Encryption").GetMethod("EF_Decrypt_1000")
                .Invoke(null, new object[] { text, Const(kind + "_EncryptPASS_1000"), Const(kind + "_EncryptSALT_1000"), 128 });

        /// <summary>The command lines of the running programs started from Program.</summary>
        public static string[] Running(string program) =>
            Directory.GetDirectories("/proc").Select(p => { try { return File.ReadAllText(p + "/cmdline").Replace('\0', ' '); } catch (Exception) { return ""; } })
                .Where(c => c.Contains(program)).ToArray();

        public static string[] WaitRunning(string program, string with)
        {
            // Polls up to 50 times, 200 ms apart, then returns the matches, which may be empty;
            // the caller asserts.
            for (int i = 0; i < 50 && !Running(program).Any(c => c.Contains(with)); i++) Thread.Sleep(200);
            return Running(program).Where(c => c.Contains(with)).ToArray();
        }

        /// <summary>
        /// -f matches the whole command line, so it finds Converter.exe run under mono.
        /// </summary>
        public static void Stop(string program) => Process.Start("pkill", "-f " + program).WaitForExit();
    }

    /// <summary>
    /// The help-file server, on this machine: the host name that Cypher's link names points here
    /// (a hosts entry), and this answers the files it is given and 404 for any other.
    /// </summary>
    sealed class HelpServer : IDisposable
    {
        /// <summary>
        /// Listens on port 80 of the loopback address.
        /// </summary>
        readonly TcpListener listener = new TcpListener(IPAddress.Loopback, 80);
        readonly Thread thread;
        /// <summary>
        /// Written by the server thread and read by the test; holds the path of the latest request.
        /// </summary>
        public string Requested;

        public HelpServer(string path, byte[] content)
        {
            // Listening starts before the constructor returns, so a connection from EFH cannot
            // arrive too early.
            listener.Start();
            thread = new Thread(() =>
            {
                try
                {
                    while (true)
                    {
                        using (var client = listener.AcceptTcpClient())
                        using (var stream = client.GetStream())
                        {
                            var reader = new StreamReader(stream);
                            string line = reader.ReadLine() ?? "";
                            // Skips the header lines up to the blank line that ends the request.
                            while (!string.IsNullOrEmpty(reader.ReadLine())) { }
                            // The request target is the second space-separated token of the
                            // request line.
                            Requested = line.Split(' ')[1];
                            bool found = Requested == path;
                            byte[] body = found ? content : new byte[0];
                            byte[] head = Encoding.ASCII.GetBytes((found ? "HTTP/1.0 200 OK" : "HTTP/1.0 404 Not Found") +
                                "\r\nContent-Length: " + body.Length + "\r\nConnection: close\r\n\r\n");
                            stream.Write(head, 0, head.Length);
                            stream.Write(body, 0, body.Length);
                        }
                    }
                }
                catch (Exception) { }
            }) { IsBackground = true };
            thread.Start();
        }

        /// <summary>
        /// The thread is a background thread, so it does not keep the test process alive.
        /// </summary>
        public void Dispose() => listener.Stop();
    }
}
