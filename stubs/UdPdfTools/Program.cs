// Stand-in for UdPdfTools.exe, the maker's command-line tool that VBPdfEncrypt runs from its tools
// folder. It encrypts a PDF with a password (PDFsharp, the standard PDF security) and a
// configuration string (AES under a key the stand-in holds, Base64). The UdPdf control stand-in's
// EncryptExecute runs the same code.
namespace UdPdfTools
{
    using System;
    using System.Collections.Generic;
    using System.IO;
    using System.Security.Cryptography;
    using System.Text;
    using PdfSharp.Pdf;
    using PdfSharp.Pdf.IO;

    public static class Program
    {
        private static readonly byte[] ConfigKey = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes("UdPdfTools stand-in configuration key"));

        public static int Main(string[] args)
        {
            return Run(args, Console.Out);
        }

        /// <summary>
        /// Runs one command: prints its result, or why it failed, and returns the exit code.
        /// </summary>
        public static int Run(string[] args, TextWriter output)
        {
            Dictionary<string, string> options = new Dictionary<string, string>();
            for (int i = 0; i + 1 < args.Length; i += 2)
            {
                options[args[i]] = args[i + 1];
            }
            string config, input, folder, password;
            if (args.Length == 2 && options.TryGetValue("-encrypt", out config))
            {
                return EncryptConfig(config, output);
            }
            if (args.Length == 6 && options.TryGetValue("-input", out input) && options.TryGetValue("-output", out folder) && options.TryGetValue("-password", out password))
            {
                return EncryptPdf(input, folder, password, output);
            }
            output.WriteLine("Usage: UdPdfTools -input <pdf> -output <folder> -password <password>");
            output.WriteLine("       UdPdfTools -encrypt <config>");
            return 1;
        }

        /// <summary>
        /// Splits a command line as Windows programs read it: blanks part the arguments and double
        /// quotes group them; 2n backslashes before a quote stand for n, 2n+1 for n and a literal
        /// quote; other backslashes are literal.
        /// </summary>
        public static string[] SplitCommandLine(string commandLine)
        {
            List<string> args = new List<string>();
            StringBuilder arg = new StringBuilder();
            bool inArg = false, quoted = false;
            int slashes = 0;
            foreach (char ch in commandLine)
            {
                if (ch == '\\')
                {
                    slashes++;
                }
                else if (ch == '"')
                {
                    arg.Append('\\', slashes / 2);
                    if (slashes % 2 == 1)
                    {
                        arg.Append('"');
                    }
                    else
                    {
                        quoted = !quoted;
                    }
                    slashes = 0;
                }
                else
                {
                    arg.Append('\\', slashes);
                    slashes = 0;
                    if (!quoted && char.IsWhiteSpace(ch))
                    {
                        if (inArg)
                        {
                            args.Add(arg.ToString());
                            arg.Clear();
                        }
                        inArg = false;
                        continue;
                    }
                    arg.Append(ch);
                }
                inArg = true;
            }
            arg.Append('\\', slashes);
            if (inArg)
            {
                args.Add(arg.ToString());
            }
            return args.ToArray();
        }

        private static int EncryptConfig(string config, TextWriter output)
        {
            if (config.Length == 0)
            {
                output.WriteLine("The configuration string is empty.");
                return 1;
            }
            using (Aes aes = Aes.Create())
            {
                aes.Key = ConfigKey;
                aes.GenerateIV();
                byte[] plain = Encoding.UTF8.GetBytes(config);
                byte[] cipher = aes.CreateEncryptor().TransformFinalBlock(plain, 0, plain.Length);
                byte[] result = new byte[aes.IV.Length + cipher.Length];
                aes.IV.CopyTo(result, 0);
                cipher.CopyTo(result, aes.IV.Length);
                output.WriteLine(Convert.ToBase64String(result));
            }
            return 0;
        }

        /// <summary>
        /// Writes the input, encrypted, into the folder as name.encrypted.pdf: that name never is
        /// the input's own, so the input's folder is safe too.
        /// </summary>
        private static int EncryptPdf(string input, string folder, string password, TextWriter output)
        {
            if (password.Length == 0)
            {
                output.WriteLine("The password is empty.");
                return 5;
            }
            if (!Directory.Exists(folder))
            {
                output.WriteLine("The output folder does not exist: " + folder);
                return 4;
            }
            byte[] data;
            try
            {
                data = File.ReadAllBytes(input);
            }
            catch (Exception e)
            {
                output.WriteLine("Cannot read " + input + ": " + e.Message);
                return 2;
            }
            PdfDocument document;
            try
            {
                document = PdfReader.Open(new MemoryStream(data), PdfDocumentOpenMode.Modify);
            }
            catch (Exception e)
            {
                output.WriteLine("Cannot open " + input + " as a PDF: " + e.Message);
                return 3;
            }
            document.SecuritySettings.UserPassword = password;
            document.SecuritySettings.OwnerPassword = password;
            string path = Path.Combine(folder, Path.GetFileNameWithoutExtension(input) + ".encrypted.pdf");
            try
            {
                document.Save(path);
            }
            catch (Exception e)
            {
                output.WriteLine("Cannot write " + path + ": " + e.Message);
                return 6;
            }
            output.WriteLine(path);
            return 0;
        }
    }
}
