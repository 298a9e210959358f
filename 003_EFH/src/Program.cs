/*
 * Acts as a command-line helper for Pelronor file types, choosing its work from the first
 * argument. A path followed by a /encrypt argument backs the file up under a time-stamped name,
 * then rewrites it encrypted through Cypher.dll. A download[name] argument fetches a help file
 * into the EHF folder, elevating first when needed, and may then start a program registered under
 * the Launcher key. An existing .epf is decrypted and its metadata checked against the installed
 * application's version before it is handed on, and an .ehf is copied into the EHF folder. Parsed
 * settings pass between methods through static fields that Main fills before UnitConverter reads
 * them.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.NetworkInformation;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Security.Principal;
using System.Text;
using System.Windows.Forms;
using System.Xml.Linq;
using Microsoft.Win32;







namespace EFH
{
    class Program
    {

        /// <summary>
        /// Registry key whose value names are application names and whose values are executable
        /// paths; used both to find an installed app and to start one after a download.
        /// </summary>
        const string HKLM_La = @"HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor\Launcher";

        /// <summary>
        /// Password and salt pair passed to the Cypher.dll routines for .epf files; the .etf pair
        /// below is used the same way.
        /// </summary>
        const string EPF_EncryptPASS_1000 = "EPF_PASSWORD_PLACEHOLDER";
        const string EPF_EncryptSALT_1000 = "EPF_SALT_PLACEHOLDER";

        const string ETF_EncryptPASS_1000 = "ETF_PASSWORD_PLACEHOLDER";
        const string ETF_EncryptSALT_1000 = "ETF_SALT_PLACEHOLDER";


        /// <summary>
        /// Registry.GetValue returns the fallback path when the CoreSTR value is absent, so the
        /// install folder has a default.
        /// </summary>
        static string CoreSTR = Convert.ToString(Registry.GetValue(@"HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor", "CoreSTR", @"C:\Program Files\Pelronor\Launcher\"));

        /// <summary>
        /// Reads the same CoreSTR value but with no fallback, then appends the library name; every
        /// reflective call into Cypher.dll loads from this path.
        /// </summary>
        static string CypherSTR = Convert.ToString(Registry.GetValue(@"HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor", "CoreSTR", null)) + @"\Cypher.dll";

        /// <summary>
        /// Ends with a separator so that file names can be joined to it by plain string
        /// concatenation, as the download and install code does.
        /// </summary>
        static string EHF_Loc = Path.Combine(CoreSTR, "EHF") + Path.DirectorySeparatorChar;
        /// <summary>
        /// Base address for help-file downloads, filled from Cypher.dll by GetEHF_URL only on the
        /// download path.
        /// </summary>
        static string EHF_URL = null;


        /// <summary>
        /// Lower-cased first argument; every later path or extension test uses this copy rather
        /// than args[0].
        /// </summary>
        static string CmdArg = null;

        /// <summary>
        /// Set from the decrypted .epf metadata: the application name, its version and the minimum
        /// installed version, with dots removed to form integers.
        /// </summary>
        static string App_Val = null;
        static int Ver_Val = 0;
        static int MinVer_Val = 0;

        /// <summary>
        /// Product version of the installed application, dot-stripped; it stays 0 when no Launcher
        /// value matches App_Val.
        /// </summary>
        static int App_Ver = 0;

        static string App_Loc = null;


        private const int WM_COPYDATA = 0x004A;

        /// <summary>
        /// Field order and types follow the Win32 COPYDATASTRUCT layout that WM_COPYDATA expects,
        /// so they must not be reordered.
        /// </summary>
        private struct CopyData
        {
            public IntPtr dwData;
            public int cbData;
            public IntPtr lpData;
        }


        [DllImport("user32", EntryPoint = "SendMessage", CharSet = CharSet.Auto, SetLastError = true)]
        private static extern bool SendMessage(IntPtr hWnd, int Msg,
           IntPtr wParam, ref CopyData lParam);
        [DllImport("user32", EntryPoint = "FindWindow", CharSet = CharSet.Auto, SetLastError = true)]
        private static extern IntPtr FindWindow(string lpClassName,
            string lpWindowName);



        enum UC_2500 { QCS, RCP, PRO };
        



        static Stopwatch TestStop = new Stopwatch();




        /// <summary>
        /// Shared client; Main uses its blocking DownloadFile, so the download ends before the
        /// launch step runs.
        /// </summary>
        static WebClient EFH_Download = new WebClient();


        /// <summary>
        /// Kept so the launch step can read the flag in args[1] and the Launcher value name in
        /// args[2].
        /// </summary>
        static string[] global_args = null;


        [STAThread]
		static void Main(string[] args)
        {

            global_args = args;


            if (args.Length > 0)
            {
                CmdArg = args[0].ToLower();



                // Encryption mode: args[0] is the file to encrypt, and an optional args[2]
                // supplies a version suffix.
                if (args.Length >= 2 && args[1].EndsWith(@"/encrypt"))
                {


                        string EncryptedSTR = null;

                        // Removing slashes, colons and spaces from the culture-formatted current
                        // time gives a name fragment; the untouched original is copied next to
                        // itself as that fragment plus an underscore plus the file name.
                        string DateSTR = DateTime.Now.ToString();
                        DateSTR = DateSTR.Replace("/", "");
                        DateSTR = DateSTR.Replace(":", "");
                        DateSTR = DateSTR.Replace(" ", "");

                        DateSTR = Path.Combine(Path.GetDirectoryName(Path.GetFullPath(CmdArg)), DateSTR + "_" + Path.GetFileName(CmdArg));
                        File.Copy(CmdArg, DateSTR);

                        // Only .epf and .etf get encrypted; any other extension leaves
                        // EncryptedSTR null, so nothing is written and control falls through to
                        // the file-type checks below.
                        if (CmdArg.EndsWith(".epf") == true)
                        {
                            EncryptedSTR = EF_Encrypt_1000(File.ReadAllText(CmdArg), EPF_EncryptPASS_1000, EPF_EncryptSALT_1000);
                        }
                        else if (CmdArg.EndsWith(".etf") == true)
                        {
                            EncryptedSTR = EF_Encrypt_1000(File.ReadAllText(CmdArg), ETF_EncryptPASS_1000, ETF_EncryptSALT_1000);
                        }

                        if (EncryptedSTR != null)
                        {
                            if (args.Length >= 3)
                            {
                                if (args[2] != null)
                                {
                                    try
                                    {
                                        // The first character of args[2] is dropped, so "/1000"
                                        // appends "_1000"; GetEFVersion later reads this suffix
                                        // back after the last underscore.
                                        EncryptedSTR = EncryptedSTR + "_" + args[2].Substring(1);
                                    }
                                    catch (Exception)
                                    {
                                    }
                                }

                            }


                            File.WriteAllText(CmdArg, EncryptedSTR);
                            
                            Application.Exit();
                            return;
                        }
                }
                else if (args.Length >= 3 && args[0].ToLower().StartsWith("download[") == true)
                {
                    // Strips the wrapper, so "download[guide.ehf]" gives the file name
                    // "guide.ehf".
                    string FileName = args[0].Replace("download[", "");
                    FileName = FileName.Replace("]", "");



                    EHF_URL = GetEHF_URL();

                    if (IsAdmin() == false)   
                    {
                        // Relaunches this executable through UAC with all three arguments
                        // re-quoted, so the elevated copy takes this same branch.
                        Elevate("\"" + args[0] + "\" \"" + args[1] + "\" \"" + args[2] + "\"");
                    }
                    else
                    {
                        if (NetworkInterface.GetIsNetworkAvailable())
                        {


                            try
                            {
                                // Refuses names that resolve outside the EHF folder, such as ones
                                // containing "..", before any file is written.
                                if (!IsWithinEHF_Loc(FileName))
                                {
                                    throw new ArgumentException("FileName");
                                }

                                EFH_Download.DownloadFile(EHF_URL + FileName, EHF_Loc + FileName);
                            }
                            catch (Exception)
                            {
                                Application.EnableVisualStyles();
                                MessageBox.Show(null,
                                     "Download Failed",
                                      "Pelronor File Helper",
                                       MessageBoxButtons.OK,
                                       MessageBoxIcon.Error);
                            }


                            // The launch step runs whether or not the download succeeded; args[1]
                            // must parse as a boolean such as "true", and args[2] names the
                            // Launcher registry value holding the program path.
                            try
                            {

                                if (Convert.ToBoolean(global_args[1]))
                                {
                                    Process.Start(Registry.GetValue(HKLM_La, global_args[2], null).ToString());
                                }
                            }
                            catch (Exception ex)
                            {
                                MessageBox.Show(ex.ToString());
                            }


                        }
                        else
                        {
                            Application.EnableVisualStyles();
                            MessageBox.Show(null,
                                   "Network Access is Required",
                                    "Pelronor File Helper",
                                     MessageBoxButtons.OK,
                                     MessageBoxIcon.Error);
                        }

                    }

                        
                   

                }






                if (File.Exists(CmdArg))
                {
                    // .etf files are accepted but need no action here.
                    if (CmdArg.EndsWith(".etf"))
                    {
                        return;
                    }
                    else if (CmdArg.EndsWith(".epf"))
                    {

                        try
                        {
                            String FileSTR = File.ReadAllText(CmdArg);



                            // An .epf is stored as ciphertext, an underscore, then a format
                            // version; only version 1000 is handled, and any other value skips the
                            // file.
                            int FileVer = GetEFVersion(FileSTR);
                            if (FileVer == 1000)
                            {
                                // Remove cuts at the last underscore, so "abc_1000" passes "abc"
                                // to the decrypter.
                                TextReader tr = new StringReader(EF_Decrypt_1000(FileSTR.Remove(FileSTR.LastIndexOf("_")), EPF_EncryptPASS_1000, EPF_EncryptSALT_1000));


                                XDocument doc = XDocument.Load(tr);


                                App_Val = doc.Root.Element("Meta").Element("App").Value;

                                Ver_Val = Convert.ToInt32(doc.Root.Element("Meta").Element("Ver").Value.Replace(".", ""));

                                MinVer_Val = Convert.ToInt32(doc.Root.Element("Meta").Element("Min_Ver").Value.Replace(".", ""));


                                foreach (string ValName in Registry.LocalMachine.OpenSubKey(@"SOFTWARE\Pelronor\Launcher").GetValueNames())
                                {
                                    if (ValName == App_Val)
                                    {
                                        App_Loc = Registry.GetValue(HKLM_La, ValName, null).ToString();
                                        App_Ver = Convert.ToInt32(FileVersionInfo.GetVersionInfo(App_Loc).ProductVersion.Replace(".", ""));

                                        break;
                                    }
                                }

                                if (App_Ver == 0)
                                {
                                    Application.Exit();
                                }

                                if (App_Ver >= MinVer_Val)
                                {

                                    // Dispatch is by lower-cased application name; only "unit
                                    // converter" triggers any action.
                                    switch (App_Val.ToLower())
                                    {
                                        case "unit converter":
                                            UnitConverter(Ver_Val);
                                            break;

                                        default:
                                            break;
                                    }
                                }
                                else
                                {
                                    Application.Exit();
                                }

                            }


                        }
                        catch (Exception)
                        {
                        }
                    }
                    else if (CmdArg.EndsWith(".ehf"))
                    {

                        try
                        {
                            if (IsAdmin() == false)
                            {
                                // Installing needs administrator rights, so a non-admin run
                                // relaunches itself elevated with the file path alone.
                                Elevate("\"" + CmdArg + "\"");
                            }
                            else
                            {

                                string FileName = Path.GetFileName(CmdArg);

                                // An existing file of the same name is replaced only after the
                                // user agrees.
                                if (File.Exists(EHF_Loc + FileName))
                                {
                                    Application.EnableVisualStyles();
                                    if (MessageBox.Show("Documentation Already Exists. Overwrite?", "Documentation Exists", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) == DialogResult.Yes)
                                    {
                                        InstallEHF(CmdArg, FileName);
                                    }
                                    else
                                    {
                                        MessageBox.Show("Installation Aborted upon User's Request", "Installation Aborted", MessageBoxButtons.OK, MessageBoxIcon.Error);
                                    }

                                }
                                else
                                {
                                    InstallEHF(CmdArg, FileName);
                                }




                            } 

                            
                        }
                        catch (Exception)
                        {
                        }


                    }
                    else
                    {
                        Application.Exit();

                    }

                }


              
                
            }
            else
            {
                Application.Exit();
            }
		}

        /// <summary>
        /// Launch logic for an asynchronous download: once the download completes without being
        /// cancelled, it starts the registered program the same way Main does, with any error
        /// suppressed.
        /// </summary>
        private  static void EFH_Download_DownloadFileCompleted(object sender, AsyncCompletedEventArgs e)
        {
            if (e.Cancelled != true)
            {
                try
                {

                    if (Convert.ToBoolean(global_args[1]))
                    {
                        Process.Start(Registry.GetValue(HKLM_La, global_args[2], null).ToString());
                    }

                }
                catch (Exception)
                {
                }
            }
       }


        static void UnitConverter(int Version)
        {
            if (App_Loc != null && Version > 2000)
            {
                Process.Start(App_Loc, CmdArg);
                
            }
        }
       

        /// <summary>
        /// Parses the text after the last underscore as an integer, giving 0 when the suffix is not
        /// numeric; with no underscore, LastIndexOf gives -1, so the whole string is parsed
        /// instead.
        /// </summary>
        static int GetEFVersion(string FileSTR)
        {
            int FileVer = 0;


            int UnderScoreIndex = FileSTR.LastIndexOf("_");


            try
            {
                FileVer = Convert.ToInt32(FileSTR.Substring(UnderScoreIndex + 1));
            }
            catch (Exception )
            {
            }

            return FileVer;

        }



        /// <summary>
        /// Loads Cypher.dll afresh on each call and invokes its EF_Encrypt_1000 by name with a
        /// default 128-bit key size; the result is returned as a string.
        /// </summary>
        static String EF_Encrypt_1000(String PlainText, String Password, String Salt, int KeySizeINT = 128)
        {

            Assembly assemb = Assembly.LoadFrom(CypherSTR);
            Type type = assemb.GetType("Cypher.Pelronor.Functions.Encryption");
            object obj;

            obj = type.InvokeMember("EF_Encrypt_1000", BindingFlags.InvokeMethod | BindingFlags.Default, System.Type.DefaultBinder, "", new object[] { PlainText, Password, Salt, KeySizeINT });
            

            return obj.ToString();
        }



        /// <summary>
        /// Mirror of EF_Encrypt_1000 that invokes EF_Decrypt_1000 with the same password, salt and
        /// key-size arguments.
        /// </summary>
        static String EF_Decrypt_1000(String CypherText, String Password, String Salt, int KeySizeINT = 128)
        {

            Assembly assemb = Assembly.LoadFrom(CypherSTR);
            Type type = assemb.GetType("Cypher.Pelronor.Functions.Encryption");
            object obj;

            obj = type.InvokeMember("EF_Decrypt_1000", BindingFlags.InvokeMethod | BindingFlags.Default, System.Type.DefaultBinder, "", new object[] { CypherText, Password, Salt, KeySizeINT });

            return obj.ToString();
        }





        /// <summary>
        /// Reports membership in the built-in Administrators role, treating any failure as not an
        /// administrator.
        /// </summary>
        static bool IsAdmin()
        {
            try
            {
                WindowsIdentity id = WindowsIdentity.GetCurrent();
                WindowsPrincipal principal = new WindowsPrincipal(id);
                return principal.IsInRole(WindowsBuiltInRole.Administrator);
            }
            catch (Exception)
            {
                return false;
            }
        }

        /// <summary>
        /// Starts this executable again through the shell with the "runas" verb, which shows the
        /// UAC prompt; a refused prompt is swallowed and Application.Exit is called either way.
        /// </summary>
        static void Elevate(String Args)
        {
            try
            {
                ProcessStartInfo startInfo = new ProcessStartInfo();

                startInfo.Arguments = Args;

                startInfo.UseShellExecute = true;
                startInfo.WorkingDirectory = Environment.CurrentDirectory;
                startInfo.FileName = Application.ExecutablePath;
                startInfo.Verb = "runas";

                try
                {
                    Process.Start(startInfo);
                }
                catch (System.Exception)
                {
                }

                Application.Exit();
            }
            catch (Exception)
            {
            }
        }


        /// <summary>
        /// Reads the PelronorBTN_OffLNK field of Cypher.Cypher and appends "archives/ehf/", giving
        /// the base that download names are joined to; returns null when the library is absent or
        /// anything fails.
        /// </summary>
        static string GetEHF_URL()
        {
            try
            {
                if (File.Exists(CypherSTR))
                {
                    string PelronorLNK_STR;

                    Assembly Cypher_DLL = Assembly.LoadFrom(CypherSTR);
                    Type Cypher = Cypher_DLL.GetType("Cypher.Cypher");


                    PelronorLNK_STR = Convert.ToString(Cypher.InvokeMember("PelronorBTN_OffLNK", BindingFlags.GetField, System.Type.DefaultBinder, "", new object[] { }));

                    PelronorLNK_STR = PelronorLNK_STR +"archives/ehf/";
                    return PelronorLNK_STR;

                } 


                return null;
            }
            catch (Exception)
            {


                return null;
            }
        }

        /// <summary>
        /// Maps the lower-cased prefix before the last underscore to a display name, so "UC_2500"
        /// gives "Unit Converter"; unknown prefixes come back lower-cased, and a value with no
        /// underscore makes Substring throw.
        /// </summary>
        static string GetApp(string Val)
        {
            string AppNM = Val.ToLower().Substring(0, Val.LastIndexOf("_"));

            switch (AppNM)
            {
                case "cl":
                    AppNM = "ClockED";
                    break;
                case "la":
                    AppNM = "Launcher";
                    break;
                case "ma":
                    AppNM = "Milestone Archiver";
                    break;
                case "si":
                    AppNM = "si";
                    break;
                case "uc":
                    AppNM = "Unit Converter";
                    break;
                case "vfc":
                    AppNM = "vFlash Card";
                    break;
                case "ws":
                    AppNM = "Wallpaper Switcher";
                    break;
                default:
                    break;
            }

            return AppNM;
        }


        /// <summary>
        /// Both paths are normalised with GetFullPath and compared case-insensitively; the length
        /// test also rejects an empty name that resolves to the folder itself.
        /// </summary>
        private static bool IsWithinEHF_Loc(string FileName)
        {
            try
            {
                string BasePath = Path.GetFullPath(EHF_Loc);
                if (!BasePath.EndsWith(Path.DirectorySeparatorChar.ToString()))
                {
                    BasePath += Path.DirectorySeparatorChar;
                }

                string TargetPath = Path.GetFullPath(EHF_Loc + FileName);
                // For example, "..\x.ehf" resolves to the Launcher folder, which does not start
                // with the EHF base, so the result is false.
                return TargetPath.Length > BasePath.Length && TargetPath.StartsWith(BasePath, StringComparison.OrdinalIgnoreCase);
            }
            catch (Exception)
            {
                return false;
            }
        }


        static void InstallEHF(string EHF_Src, string EHF_Name)
        {
            bool Err = false;

            try
            {
                // Overwrite is allowed because Main has already asked the user or found no
                // existing file; a failed copy shows no message.
                File.Copy(EHF_Src, EHF_Loc + EHF_Name, true);
            }
            catch (Exception)
            {
                Err = true;

            }

            if (Err == false)
            {
                Application.EnableVisualStyles();
                MessageBox.Show("Installation of Pelronor Help File Succeeded", "Installation Succeeded", MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
        }


        /// <summary>
        /// Sends a string to the main window of the first process whose name matches app_nm
        /// exactly, as a synchronous WM_COPYDATA message.
        /// </summary>
        private static void CommunicateMsg(string app_nm, string msg)
        {
            IntPtr hWin = new IntPtr();


            Process[] processes = Process.GetProcesses();


            foreach (Process process in processes)
            {
                Console.WriteLine(process.ProcessName); // list the name of each process

                if (process.ProcessName == app_nm)
                {

                    hWin = process.MainWindowHandle;
                    break;
                }
            }





            if (!hWin.Equals(IntPtr.Zero))
            {
                if (msg.Length > 0)
                {
                    CopyData copyData = new CopyData();
                    byte[] encoded = Encoding.Unicode.GetBytes(msg);
                    // The byte array is pinned so its address stays fixed while SendMessage reads
                    // it; the finally block frees the pin even if the call throws.
                    GCHandle gch = GCHandle.Alloc(encoded, GCHandleType.Pinned);
                    try
                    {
                        // dwData carries the character count and cbData the byte count, so "abc"
                        // sends 3 and 6 because UTF-16 uses two bytes per character here.
                        copyData.dwData = new IntPtr(msg.Length);
                        copyData.cbData = encoded.Length;
                        copyData.lpData = gch.AddrOfPinnedObject();

                        SendMessage(hWin, WM_COPYDATA, IntPtr.Zero, ref copyData);
                    }
                    finally
                    {
                        if (gch.IsAllocated)
                        {
                            gch.Free();
                        }
                    }
                }
            }
            else
            {
                MessageBox.Show("Could Not Find Active Client Window.");
            }
        }







        static private Program _DefaultInstance;


        /// <summary>
        /// Creates the instance on first access and returns that same one afterwards.
        /// </summary>
        public static Program DefaultInstance
        {
            get
            {
                if (_DefaultInstance == null)
                {
                    _DefaultInstance = new Program();
                }

                return _DefaultInstance;
            }
        }



    }
}
