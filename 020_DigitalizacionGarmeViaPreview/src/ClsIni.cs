/*
 * Holds one INI file path and reads or writes its sections and keys, mostly through the ANSI Win32
 * private-profile functions, while the two existence checks read the file text themselves. The
 * typed readers for string, date, boolean and integer values all go through ReadEntry. When the
 * stored value is empty they fall back to the given default and mostly write it back, so the first
 * read of an absent key creates it. Booleans are stored as "1"/"0" and dates with the dd/MM/yyyy
 * pattern. ReadSection and ReadSections share the sBuffer field as their API output buffer.
 */
using System;
using System.Text;
using System.Runtime.InteropServices;
using System.IO;
using Microsoft.VisualBasic;

namespace DigitalizacionGarmeViaPreview
{
    public class ClsIni
    {
        // The INI path and filename
        private string _strIniFile;

        /// <summary>
        /// Reused by ReadSection and ReadSections as the API output buffer; after a successful call
        /// it holds the trimmed result text.
        /// </summary>
        private string sBuffer;
        public ClsIni()
        {
        }

        public ClsIni(string sIniFile)
        {
            _strIniFile = sIniFile;
        }

        /// <summary>
        /// Comparison runs on the lower-cased text, so "SI" and "Verdadero" are true; null and any
        /// unlisted text, such as "yes" or "2", give false just like the explicit false words.
        /// </summary>
        public virtual bool BoolFromStr(string strValor)
        {
            bool valorRet = false;

            if (strValor == null)
                return false;

            string strValor2 = strValor.ToLower();

            switch (strValor2)
            {
                case "true":
                case "1":
                case "-1":
                case "verdadero":
                case "si":
                case "sí":
                    valorRet = true;;
                    break;
                case "false":
                case "0":
                case "falso":
                case "no":
                    valorRet = false;
                    break;
                default:
                    valorRet = false;
                    break;
            }
            return valorRet;
        }

        /// <summary>
        /// Produces the "1"/"0" form that ReadBoolean and WriteBoolean store and that BoolFromStr
        /// maps back.
        /// </summary>
        public virtual string StrFromBool(bool bValor)
        {
            if (bValor)
                return "1";
            else
                return "0";
      
        }

        public virtual string Path
        { get { return _strIniFile; } }

        /// <summary>
        /// File.Exists gives false for a null path as well as for a file that is not there.
        /// </summary>
        public virtual bool Exists
        { get { return File.Exists(_strIniFile); } }
        // API functions
        [DllImport("kernel32", EntryPoint = "GetPrivateProfileSectionNamesA", CharSet = CharSet.Ansi, ExactSpelling = true, SetLastError = true)]
        private static extern int GetPrivateProfileSectionNames([MarshalAs(UnmanagedType.VBByRefStr)] ref string lpszReturnBuffer, int nSize, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpFileName);

        /// <summary>
        /// VBByRefStr passes each string as a writable ANSI buffer and copies the text back, which
        /// is how the Get functions fill the preallocated strings of null characters.
        /// </summary>
        [DllImport("kernel32", EntryPoint = "GetPrivateProfileSectionA", CharSet = CharSet.Ansi, ExactSpelling = true, SetLastError = true)]
        private static extern int GetPrivateProfileSection([MarshalAs(UnmanagedType.VBByRefStr)] ref string lpAppName, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpReturnedString, int nSize, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpFileName);

        [DllImport("kernel32", EntryPoint = "GetPrivateProfileStringA", CharSet = CharSet.Ansi, ExactSpelling=true, SetLastError=true)]
        private static extern int GetPrivateProfileString([MarshalAs(UnmanagedType.VBByRefStr)] ref string lpApplicationName, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpKeyName, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpDefault, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpReturnedString, int nSize, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpFileName);

        [DllImport("kernel32", EntryPoint = "WritePrivateProfileStringA", CharSet = CharSet.Ansi, ExactSpelling = true, SetLastError = true)]
        private static extern int WritePrivateProfileString([MarshalAs(UnmanagedType.VBByRefStr)] ref string lpApplicationName, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpKeyName, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpString, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpFileName);

        public virtual bool ExisteEntrada(string sSection, string sEntry)
        {
            bool valorDev = false;
            // Reads the file directly rather than through the API; a missing file holds no entry.
            // Only key names are compared, case-sensitively and without trimming, so "Key
            // = x" does not match "Key".
            if (!File.Exists(this._strIniFile))
                return false;
            using (StreamReader file = new StreamReader(this._strIniFile, System.Text.Encoding.Default))
            {
                bool dentroDeSeccion = false;
                while (!(file.Peek() < 0))
                {
                    string sLeido = file.ReadLine();

                    // Section headers match only on exact, case-sensitive text after trimming,
                    // while the API lookups ignore case, so "[datos]" is not found here when
                    // "Datos" is asked for.
                    if ((sLeido.Trim() == ("[" + sSection + "]")))
                        dentroDeSeccion = true;
                    else if ((sLeido.Trim().StartsWith("[") & sLeido.Trim().EndsWith("]")))
                        dentroDeSeccion = false;
                    else if (dentroDeSeccion & !(sLeido.IndexOf("=") == -1))
                    {
                        string sEntrada = sLeido.Substring(0, sLeido.IndexOf("="));
                        if (sEntrada == sEntry)
                        {
                            valorDev = true;
                            break;
                        }
                    }
                }
            }

            return valorDev;
        }
        /// <summary>
        /// There is no existence check here, so a missing file surfaces as the StreamReader
        /// constructor's FileNotFoundException.
        /// </summary>
        public virtual bool ExisteSeccion(string sSection)
        {
            bool valorDev = false;
            using (StreamReader file = new StreamReader(this._strIniFile, System.Text.Encoding.Default))
            {
                while (!(file.Peek() < 0))
                {
                    string sLeido = file.ReadLine();

                    if ((sLeido.Trim() == ("[" + sSection + "]")))
                    {
                        valorDev = true;
                        break;
                    }
                }
            }

            return valorDev;
        }

        public virtual void DeleteKey(string sSection, string sKey = "")
        {
            // Strings.Len treats null as length 0, so a null or empty key takes this branch; a
            // null key name makes WritePrivateProfileString remove the whole section, the same as
            // DeleteSection.
            if (Strings.Len(sKey) == 0)
            {
                string str = null;
                string str2 = null;

                WritePrivateProfileString(ref sSection, ref str, ref str2, ref _strIniFile);
            }
            else
            {
                // A null value string removes just this key and leaves the rest of the section.
                string str2 = null;

                WritePrivateProfileString(ref sSection, ref sKey, ref str2, ref _strIniFile);

            }
        }

        public virtual void DeleteSection(string sSection)
        {
            string str = null;
            string str2 = null;

            WritePrivateProfileString(ref sSection, ref str, ref str2, ref _strIniFile);
        }

        public virtual string ReadEntry(string sSection, string sKeyName, string sDefault = "")
        {
            int intCharCount;
            // The API keeps room for a terminating null, so a stored value longer than 254
            // characters comes back cut to 254.
            string sTemp = new string('\0', 255);

            intCharCount = GetPrivateProfileString(ref sSection, ref sKeyName, ref sDefault, ref sTemp, Strings.Len(sTemp), ref _strIniFile);
            // A key stored with an empty value also gives a count of 0, so it cannot be told apart
            // from an absent key: "Key=" read with default "x" returns "x".
            if (intCharCount == 0)
                return sDefault;
            else
                return Strings.Left(sTemp, intCharCount);
        }

        /// <summary>
        /// Passing null as sValue removes the key instead of storing text.
        /// </summary>
        public virtual void WriteEntry(string sSection, string sKeyName, string sValue)
        {
            WritePrivateProfileString(ref sSection, ref sKeyName, ref sValue, ref _strIniFile);
        }

        public virtual string[] ReadSection(string sSection)
        {
            // When the section is absent or empty, the result is a one-element array holding null,
            // not an empty array; ReadSections behaves the same way.
            string[] valorDev = new string[1];

            sBuffer = new string('\0', 32767);
            int intReturn;

            intReturn = GetPrivateProfileSection(ref sSection, ref sBuffer, sBuffer.Length, ref _strIniFile);
            if (intReturn > 0)
            {
                // The count leaves out the final null, so dropping one character removes the closing null; splitting on both '\0' and
                // '=' gives a flat array alternating key and value, e.g. "a=1\0b=2" becomes
                // {"a","1","b","2"}.
                sBuffer = sBuffer.Substring(0, (intReturn - 1)).TrimEnd();
                // A value that itself contains '=' splits further: "a=b=c" gives {"a","b","c"},
                // which shifts the key/value alternation.
                valorDev = sBuffer.Split(new char[] { '\0', '=' });
            }
            return valorDev;
        }

        public virtual string[] ReadSections()
        {
            int intReturn;
            string[] valorDev = new string[1];

            sBuffer = new string('\0', 32767);

            intReturn = GetPrivateProfileSectionNames(ref sBuffer, sBuffer.Length, ref _strIniFile);
            if (intReturn > 0)
            {
                sBuffer = sBuffer.Substring(0, (intReturn - 1)).TrimEnd();
                // With the API output "A\0B\0\0", the count is 4, the substring is "A\0B" and the
                // result is {"A","B"}.
                valorDev = sBuffer.Split(new char[] { '\0' });
            }
            return valorDev;
        }

        public virtual string AppPath(bool backSlash = false)
        {
            // GetCallingAssembly returns the assembly whose code called AppPath, so the folder is
            // that caller's location.
            string valorDev = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetCallingAssembly().Location);

            if (backSlash)
                valorDev += "\\";

            return valorDev;
        }

        /// <summary>
        /// Lee una entrada del fichero INI. Si el valor no ha sido guardado, se usa el valor por defecto y se guarda en el fichero
        /// </summary>
        public String ReadString(String sSection, String sKeyName, String defaultValue)
        {
            // An empty stored value counts as unset, so it is replaced by defaultValue and written
            // back.
            String valorDev = ReadEntry(sSection, sKeyName, String.Empty);

            if (String.IsNullOrEmpty(valorDev))
            {
                valorDev = defaultValue;
                WriteEntry(sSection, sKeyName, valorDev);
            }

            return valorDev; 

        }

        public void WriteString(String sSection, String sKeyName, String value)
        {
            WriteEntry(sSection, sKeyName, value);
        }


        /// <summary>
        /// Lee una entrada del fichero INI. Si el valor no ha sido guardado, se usa el valor por defecto y se guarda en el fichero
        /// </summary>
        public DateTime ReadFecha(String sSection, String sKeyName, DateTime defaultValue)
        {
            DateTime valorDev = DateTime.MinValue;

            string strValor = ReadEntry(sSection, sKeyName, String.Empty);

            bool valorAGuardar         = false;

            if (String.IsNullOrEmpty(strValor))
                valorAGuardar = true;
            else if (!DateTime.TryParse(strValor, out valorDev))
                valorAGuardar = true;

            if (valorAGuardar)
            {
                valorDev = defaultValue;
                // The default is written only when the key is absent. A value that is present but
                // empty or unparseable stays in the file, and the default is only returned.
                if (!ExisteEntrada(sSection, sKeyName))
                {
                    strValor = valorDev.ToString("dd/MM/yyyy");
                    WriteEntry(sSection, sKeyName, strValor);
                }

            }


            return valorDev;
        }

        public void WriteFecha(string sSection, string sKeyName, DateTime value)
        {
            string strValorAGuardar = value.ToString("dd/MM/yyyy");

            WriteEntry(sSection, sKeyName, strValorAGuardar);
        }

        public bool ReadBoolean(String sSection, String sKeyName, bool defaultValue)
        {

            string sBString = this.ReadEntry(sSection, sKeyName, "");

            if (String.IsNullOrEmpty(sBString))
            {
                sBString = this.StrFromBool(defaultValue);
                this.WriteEntry(sSection, sKeyName, sBString);
            }

            // A non-empty value outside BoolFromStr's list reads as false and is not rewritten.
            return this.BoolFromStr(sBString);;
        }

        public void WriteBoolean(String sSection, String sKeyName, bool value)
        {
            string sBString = this.StrFromBool(value);
            this.WriteEntry(sSection, sKeyName, sBString);
        }

        /// <summary>
        /// Lee una entrada del fichero INI. Si el valor no ha sido guardado, se usa el valor por defecto y se guarda en el fichero
        /// </summary>
        public int ReadInteger(String sSection, String sKeyName, int defaultValue)
        {
            string strValor = ReadEntry(sSection, sKeyName,string.Empty);

            if (String.IsNullOrEmpty(strValor))
            {
                WriteEntry(sSection, sKeyName, defaultValue.ToString());
                return defaultValue;
            }
            else
            {
                int valorRetorno =0;
                // An unparseable value such as "12a" is overwritten with the default, whereas
                // ReadFecha would leave it in the file.
                if (!int.TryParse(strValor,out valorRetorno))
                {
                    WriteEntry(sSection, sKeyName, defaultValue.ToString());
                    return defaultValue;

                }
                return valorRetorno;
            }
        }

        public void WriteInteger(String sSection, String sKeyName, int value)
        {
            this.WriteEntry(sSection, sKeyName, value.ToString());
        }

    }
}
