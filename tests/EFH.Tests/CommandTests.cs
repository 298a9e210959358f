/*
 * Drives EFH.exe end to end through Helper. Each test writes its input files into a fresh folder,
 * runs the program with arguments and answers any message boxes by title. It then checks files on
 * disk, the command lines of running processes, or the path a local HelpServer was asked for. The
 * help-file tests write into the shared EHF folder under CoreSTR and delete what they installed,
 * and tests that start Converter.exe stop it in a finally block so no process outlives the test.
 */
using System;
using System.IO;
using System.Linq;
using System.Threading;
using Xunit;

namespace EFH.Tests
{
    /// <summary>
    /// Tests in one xUnit collection do not run in parallel with each other, which matters here
    /// because they share the EHF folder, the registry values, port 80 and Converter.exe processes
    /// that are killed by name.
    /// </summary>
    [Collection("EFH")]
    public class CommandTests
    {
        /// <summary>
        /// The third test edits the Min_Ver and App substrings with string Replace, so those
        /// fragments must stay exactly as written here.
        /// </summary>
        const string Recipe = "<Root><Meta><App>Unit Converter</App><Ver>2.5.0.0</Ver><Min_Ver>2.5.0.0</Min_Ver><Type>RCP</Type><Type_Ver>1000</Type_Ver></Meta>" +
                              "<Spec_0><RCP_Name>Soup</RCP_Name><RCP_Desc>Hot</RCP_Desc><RCP_Serve>2</RCP_Serve></Spec_0></Root>";

        /// <summary>
        /// Writes the encrypted form EFH reads: the EPF-kind encryption of xml followed by "_1000",
        /// the same shape the encrypt test expects EFH to write. The name is always recipe.epf, so
        /// each call needs its own folder.
        /// </summary>
        static string Epf(string folder, string xml)
        {
            string file = Path.Combine(folder, "recipe.epf");
            File.WriteAllText(file, Helper.Encrypt(xml) + "_1000");
            return file;
        }

        [Fact]
        public void Encrypt_Keeps_A_Dated_Backup_And_Encrypts()
        {
            string folder = Helper.Folder();
            string epf = Path.Combine(folder, "recipe.epf");
            File.WriteAllText(epf, Recipe);
            Helper.Run(new[] { epf, "/encrypt", "/1000" });
            // Gives any program EFH might launch with the file time to appear before Running must
            // find none.
            Thread.Sleep(1000);
            Assert.Empty(Helper.Running(epf));
            // Single fails unless exactly one other file was created, which is the backup; only
            // its "_recipe.epf" ending is checked, not the prefix.
            string backup = Directory.GetFiles(folder).Single(f => f != epf);
            Assert.EndsWith("_recipe.epf", backup);
            Assert.Equal(Recipe, File.ReadAllText(backup));
            string saved = File.ReadAllText(epf);
            Assert.EndsWith("_1000", saved);
            // Cuts the text at the last underscore to drop the suffix; decrypting the rest with
            // the EPF constants must return the original plaintext.
            Assert.Equal(Recipe, Helper.Decrypt(saved.Remove(saved.LastIndexOf('_'))));
            // An .etf file takes the ETF password and salt.
            string etf = Path.Combine(folder, "notes.etf");
            File.WriteAllText(etf, "notes");
            Helper.Run(new[] { etf, "/encrypt", "/1000" });
            saved = File.ReadAllText(etf);
            // A successful decrypt with the ETF constants shows that the .etf extension selected
            // those keys.
            Assert.Equal("notes", Helper.Decrypt(saved.Remove(saved.LastIndexOf('_')), "ETF"));
        }

        [Fact]
        public void Opening_An_Epf_Starts_The_Unit_Converter_With_It()
        {
            string file = Epf(Helper.Folder(), Recipe);
            try
            {
                Helper.Run(new[] { file });
                // WaitRunning polls for about 10 seconds; Single needs exactly one Converter.exe
                // whose command line contains the file path.
                Assert.Single(Helper.WaitRunning("Converter.exe", file));
            }
            finally { Helper.Stop("Converter.exe"); }
        }

        [Fact]
        public void Epf_For_Another_Program_Or_A_Newer_Version_Starts_Nothing()
        {
            foreach (string xml in new[] { Recipe.Replace("<Min_Ver>2.5.0.0", "<Min_Ver>9.0.0.0"), Recipe.Replace("<App>Unit Converter", "<App>Launcher") })
            {
                string file = Epf(Helper.Folder(), xml);
                Helper.Run(new[] { file });
                Thread.Sleep(1000);
                // Running matches any process whose command line contains the path, so a launch by
                // any program fails the test, not only Converter.exe.
                Assert.Empty(Helper.Running(file));
            }
        }

        [Fact]
        public void Help_File_Is_Installed_And_Asks_Before_Overwriting()
        {
            string folder = Helper.Folder();
            string ehf = Path.Combine(folder, "uc_test.ehf");
            File.WriteAllText(ehf, "help one");
            string installed = Helper.CoreSTR + "EHF/uc_test.ehf";
            // Deleting first ensures the first run installs without the overwrite prompt.
            File.Delete(installed);
            Helper.Run(new[] { ehf }, "Installation Succeeded|Return");
            Assert.Equal("help one", File.ReadAllText(installed));
            File.WriteAllText(ehf, "help two");
            // Tab moves focus off the default button before Return; the expected result is the
            // abort box with the old content kept.
            Helper.Run(new[] { ehf }, "Documentation Exists|Tab Return", "Installation Aborted|Return");
            Assert.Equal("help one", File.ReadAllText(installed));
            // Return alone takes the default button, which overwrites.
            Helper.Run(new[] { ehf }, "Documentation Exists|Return", "Installation Succeeded|Return");
            Assert.Equal("help two", File.ReadAllText(installed));
            File.Delete(installed);
        }

        [Fact]
        public void Download_Fetches_The_Help_File_And_Starts_The_Program()
        {
            string installed = Helper.CoreSTR + "EHF/uc_2500.ehf";
            File.Delete(installed);
            // The server returns "help" only for this exact path and 404 for any other.
            using (var server = new HelpServer("/archives/ehf/uc_2500.ehf", System.Text.Encoding.ASCII.GetBytes("help")))
            {
                try
                {
                    // With "true", the test expects EFH both to install the file and to start the
                    // program registered under "Unit Converter".
                    Helper.Run(new[] { "download[uc_2500.ehf]", "true", "Unit Converter" });
                    Assert.Equal("help", File.ReadAllText(installed));
                    // Passing "Converter.exe" as both arguments accepts any Converter.exe process.
                    Assert.NotEmpty(Helper.WaitRunning("Converter.exe", "Converter.exe"));
                }
                finally { Helper.Stop("Converter.exe"); }
                // A file the server lacks, and a name that leaves the EHF folder, fail.
                Helper.Run(new[] { "download[uc_1000.ehf]", "false", "Unit Converter" }, "Pelronor File Helper|Return");
                // The request reached the server and got a 404, after which EFH showed the error
                // box.
                Assert.Equal("/archives/ehf/uc_1000.ehf", server.Requested);
                Helper.Run(new[] { "download[../escape.ehf]", "false", "Unit Converter" }, "Pelronor File Helper|Return");
                Assert.False(File.Exists(Helper.CoreSTR + "escape.ehf"));
                // Requested is unchanged from the previous request, so the escaping name never
                // produced a request, and no file appeared above the EHF folder.
                Assert.Equal("/archives/ehf/uc_1000.ehf", server.Requested);
            }
            File.Delete(installed);
        }
    }
}
