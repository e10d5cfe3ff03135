/*
 * Builds a catalogue of the exported types in global assembly cache dlls whose version folder ends
 * with this assembly's public key token, then creates objects that implement a requested
 * interface. The constructor prepares an XML cache file in the user's application data folder. For
 * any dll left in that folder, it drops the matching cache entries and deletes the dll. Only then
 * does it load the catalogue. CreateInstance first tries the cached resolve entry for the
 * interface, then falls back to the catalogue's candidates in descending version order and writes
 * the winner back to the cache. Classes marked with NotImplementationOf for an interface are never
 * offered as candidates.
 */
using System;
using System.Xml;
using System.Linq;
using System.Text;
using System.Reflection;
using System.Collections.Generic;
using System.IO;
using Microsoft.VisualBasic.CompilerServices;


namespace InterfaceFactoryFromGAC40
{

    public abstract class FactoryBase
    {
    
        /// <summary>
        /// Uppercase hex form of this assembly's public key token, two digits per byte, filled in
        /// by the constructor.
        /// </summary>
        private string _tokenClavePublica;
        /// <summary>
        /// Processor architecture of this assembly, recorded by the constructor.
        /// </summary>
        private ProcessorArchitecture _arquitectura;

        /// <summary>
        /// Full path of the XML cache file; every Save of the cache document writes here.
        /// </summary>
        private string _pathUsed;
        /// <summary>
        /// In-memory cache document; after construction it always has a root element holding
        /// resolve entries, each keyed by its interface attribute.
        /// </summary>
        private XmlDocument _xmlUsed;

        /// <summary>
        /// Every exported type from the matching GAC dlls, filled once at the end of the
        /// constructor; all lookups scan it in order.
        /// </summary>
        private List<Type> _lorvivexTypes = null;
    
        /// <summary>
        /// Must return the folder that holds the GAC, GAC_MSIL, GAC_32 and GAC_64 subfolders. It is
        /// called while the base constructor is still running, so an override cannot rely on fields
        /// that the subclass constructor sets.
        /// </summary>
        protected abstract string GetMainAssemblyDirPath();
    
        public FactoryBase()
        {
        
            AssemblyName asmName = Assembly.GetExecutingAssembly().GetName();
        
            StringBuilder strb = new StringBuilder("");
            foreach (byte bbb in asmName.GetPublicKeyToken())
            {
                // X2 pads each byte to two uppercase hex digits, so bytes 0x0A and 0xFF become
                // "0AFF".
                strb.Append(bbb.ToString("X2"));
            }
            _tokenClavePublica = strb.ToString();
            _arquitectura = asmName.ProcessorArchitecture;

            //CARGAMOS EL XML USADO

            string strDirBase = Path.GetFullPath(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData));
            // The relative path is split on the backslash and each level is created in turn, so
            // the folder exists before the XML file and the dll scan below use it.
            string[] arrPath = @"Lorvivex\InterfaceFactoryFromGAC".Split(Convert.ToChar(@"\"));
            foreach (string s in arrPath)
            {
                strDirBase = Path.Combine(strDirBase, s);
                if (Directory.Exists(strDirBase) == false)
                {
                    Directory.CreateDirectory(strDirBase);
                }
            }

            _pathUsed = Path.Combine(strDirBase, @"InterfaceFactoryFromGAC.xml");
            _xmlUsed = new XmlDocument();
            if (File.Exists(_pathUsed))
            {
                try
                {
                    // A file that fails to load is replaced by a fresh empty document, so a
                    // corrupt cache only loses its entries.
                    _xmlUsed.Load(_pathUsed);
                }
                catch (Exception ex)
                {
                    _xmlUsed = new XmlDocument();
                }
            }
            // An empty document, whether new or from a failed load, gets a root element so that
            // DocumentElement is non-null when RegisterTypeResolution appends entries to it.
            if (_xmlUsed.ChildNodes.Count == 0)
            {
                _xmlUsed.AppendChild(_xmlUsed.CreateElement("root"));
            }


        
            // Each dll found in the cache folder acts as a request to forget cached resolutions.
            // Resolve entries whose interface attribute starts with that assembly's simple name
            // are removed, and then the dll is deleted.
            foreach (string magicFile in Directory.GetFiles(strDirBase, "*.dll"))
            {
                SimpleLog.Log("Localizado archivo para descartar sus nodos resolve " + magicFile);
                try
                {
                    SimpleLog.Log("Cargando ensamblado " + magicFile);
                    // Loading from a byte array leaves the file unlocked, so the File.Delete below
                    // can remove it.
                    Assembly asmAux = Assembly.Load(File.ReadAllBytes(magicFile));
                    SimpleLog.Log("Ensamblado cargado");
                    string strAAssemblyName = asmAux.GetName().Name;
                    // The match is a plain prefix on the interface name, so an assembly named
                    // Sample.Contracts removes entries for Sample.Contracts.IFoo and also for
                    // Sample.ContractsExtra.IBar.
                    string strXPath = "//resolve[ starts-with(@interface, '" + strAAssemblyName + "') ]";
                    bool blnFueRemovido = false;
                    XmlNodeList xnnl = _xmlUsed.SelectNodes(strXPath);
                    if (xnnl.Count == 0)
                    {
                        SimpleLog.Log("No se han encontrado nodos resolve para " + strAAssemblyName);
                    }
                    else
                    {
                        foreach (XmlNode xn in xnnl)
                        {
                            SimpleLog.Log("Elimimando resolve " + xn.OuterXml);
                            xn.ParentNode.RemoveChild(xn);
                            blnFueRemovido = true;
                        }
                    }
                    // The cache file is rewritten only when at least one entry was removed.
                    if (blnFueRemovido)
                    {
                        SimpleLog.Log("Guardando archivo xml modificado");
                        _xmlUsed.Save(_pathUsed);
                    }
                    SimpleLog.Log("Borrando ensamblado " + magicFile);
                    // Deletion happens only if every step above succeeded; after an exception the
                    // dll stays in place and is processed again at the next construction.
                    File.Delete(magicFile);
                    SimpleLog.Log("Archivo borrado: " + magicFile);
                }
                catch (Exception ex)
                {
                    SimpleLog.Log(ex.Message);
                    SimpleLog.Log(ex.ToString());
                }
            }

            // The catalogue is built last, after the cache cleanup and with the GAC root from the
            // subclass.
            InitializeLorvivexTypes();
        }

        /// <summary>
        /// Loads each dll from GetLorvivexDLLs and adds its exported types. Paths are taken in
        /// descending order, which fixes the catalogue order that GetInterfaceByName and the
        /// tie-breaking in PopMaxVersion depend on. A dll that fails to load or enumerate is logged
        /// and skipped.
        /// </summary>
        private void InitializeLorvivexTypes()
        {
        
            _lorvivexTypes = new List<Type>();
        

            foreach (string f in GetLorvivexDLLs().OrderByDescending(f => f))
            {
                try
                {
                    Assembly asm = Assembly.LoadFrom(f);

                    foreach (Type singleType in asm.GetExportedTypes())
                    {
                        _lorvivexTypes.Add(singleType);
                    }

				} catch (Exception ex) {
                    SimpleLog.Log(ex.Message);
                    SimpleLog.Log(ex.ToString());
                }
            }
        }




        private List<string> GetLorvivexDLLs()
        {

            List<string> retList = new List<string>();

            AssemblyName asmName = Assembly.GetExecutingAssembly().GetName();
            string publicKeyToken = null;
            string strASMFolderHome = null;
            List<string> candidateDirs = new List<string>();

            StringBuilder strb = new StringBuilder("");
            foreach (byte bbb in asmName.GetPublicKeyToken())
            {
                strb.Append(bbb.ToString("X2"));
            }
            publicKeyToken = strb.ToString();
            strASMFolderHome = GetMainAssemblyDirPath();

            string[] arrSubDirsAux = {
                                             @"GAC",
                                             @"GAC_MSIL",
                                             @"GAC_32",
                                             @"GAC_64"
					                     };

            // Only the subfolders that exist are scanned; missing ones are skipped without error.
            foreach (string s in arrSubDirsAux)
            {
                string strAux = Path.Combine(strASMFolderHome, s);
                if (Directory.Exists(strAux))
                {
                    candidateDirs.Add(strAux);
                }
            }
        
            foreach (string strCandidateDir in candidateDirs)
            {
                foreach (string asmVersionDir in Directory.GetDirectories(strCandidateDir))
                {
                    foreach (string tokenDir in Directory.GetDirectories(asmVersionDir))
                    {
                        if (tokenDir.ToLower().EndsWith(publicKeyToken.ToLower()))
                        {
                            retList.AddRange(Directory.GetFiles(tokenDir, "*.dll"));
                        }
                    }
                }
            }
			return retList;
        }
    
    
    
        /// <summary>
        /// Returns the first interface in catalogue order whose full name equals fullTypeName once
        /// both are lowercased, or null if none does. A null fullTypeName throws as soon as the
        /// catalogue holds a type.
        /// </summary>
        public Type GetInterfaceByName(string fullTypeName)
        {
        
            foreach (Type t in _lorvivexTypes)
            {
                if (t.IsInterface & String.Compare(t.FullName.ToLower(), fullTypeName.ToLower(), StringComparison.Ordinal) == 0)
                {
                    return t;
                }
            }
        
            return null;
        }

        /// <summary>
        /// Uses the same lowercase match as GetInterfaceByName but keeps every type, interface or
        /// not. It returns an empty list when nothing matches.
        /// </summary>
        public List<Type> GetTypesByName(string fullTypeName)
        {
            List<Type> retList = new List<Type>();

            foreach (Type t in _lorvivexTypes)
            {
                if (String.Compare(t.FullName.ToLower(), fullTypeName.ToLower(), StringComparison.Ordinal) == 0)
                {
                    retList.Add(t);
                }
            }

            return retList;
        }



        public T CreateInstance<T>(params object[] args)
        {
        
            // Conversions.ToGenericParameter turns the object result into T.
            return Conversions.ToGenericParameter<T>(CreateInstance(typeof(T), args));
        }

        /// <summary>
        /// Returns an instance of a class that implements interfaceType, or null. The cached
        /// resolve entry is tried first; any failure or null result there is logged and falls
        /// through to the catalogue search, which also refreshes the cache.
        /// </summary>
        public object CreateInstance(Type interfaceType, params object[] args)
        {
        

        
            //BUSCAR PRIMERO EN XML
            XmlNode ndResolve = null;
            // The lookup needs an exact match on the interface's full name. That name is placed
            // inside the XPath string literal as it is.
            string strXPathSpecific = @"//resolve[ @interface = '" + interfaceType.FullName + @"']";
            ndResolve = _xmlUsed.SelectSingleNode(strXPathSpecific);
        
            try
            {
                if (ndResolve != null)
                {
                    // A class-name child is required. The assembly-name child takes precedence,
                    // and assembly-path is used only when no assembly-name child exists.
                    XmlNode ndAsmName = ndResolve.SelectSingleNode("assembly-name");
                    XmlNode ndAsmPath = ndResolve.SelectSingleNode("assembly-path");
                    XmlNode ndClzName = ndResolve.SelectSingleNode("class-name");
                    if (ndClzName != null)
                    {
                        if (ndAsmName != null)
                        {
                            string strName = ndAsmName.InnerText;
                            string strClassName = ndClzName.InnerText;
                            // Assembly.Load reads the display name that RegisterTypeResolution
                            // stored. CreateInstance ignores case in the class name and picks a
                            // constructor that fits args.
                            object resultObj = Assembly.Load(strName).CreateInstance(strClassName, true, BindingFlags.Default, null, args, null, null);

                            if (resultObj != null)
                            {
                                return resultObj;
                            }
                        }
                        else if (ndAsmPath != null)
                        {
                            string strFile = ndAsmPath.InnerText;
                            string strClassName = ndClzName.InnerText;
                            object resultObj = Assembly.LoadFrom(strFile).CreateInstance(strClassName, true, BindingFlags.Default, null, args, null, null);
                            if (resultObj != null)
                            {
                                return resultObj;
                            }
                        }
                    }
                }

        
            } catch (Exception x) {
                SimpleLog.Log(x.Message);
                SimpleLog.Log(x.ToString());
            }
        
            //BUSCAMOS LOS CANDIDATOS Y ORDENAMOS POR VERSION
            List<Type> favoriteCandidates = GetCandidates(interfaceType);
        
            // PopMaxVersion removes each candidate as it is tried, so every failure moves on to
            // the next highest version and the loop ends once the list is empty.
            while (favoriteCandidates.Count != 0)
            {
                Type aux = PopMaxVersion(favoriteCandidates);
                Assembly ass = Assembly.GetAssembly(aux);
            
                //YA QUE SE HA ENCONTRADO GLOBALMENTE, SE AGREGA A XML CACHE
          
                try
                {
                    // If CreateInstance returns null, resultObj.GetType throws here. The catch
                    // logs it and the next candidate is tried.
                    object resultObj = ass.CreateInstance(aux.FullName, true, BindingFlags.Default, null, args, null, null);
                    Type newType = resultObj.GetType();
                    // ndResolve is passed by ref, so a cached entry that failed above is
                    // overwritten in place rather than duplicated. Only the assembly-name form is
                    // written, and it outranks any assembly-path child on the next lookup.
                    RegisterTypeResolution(interfaceType, "assembly-name", "class-name", ref ndResolve, newType);
                    SimpleLog.Log(interfaceType.Name + " resuelto con " + ass.Location);
                    return resultObj;
                }
                catch (Exception ex)
                {
                    SimpleLog.Log("Error instanciando " + interfaceType.Name + " con " + aux.Name+" en " +ass.Location);
				    SimpleLog.Log(ex.Message);
				    SimpleLog.Log(ex.ToString());
                }
            }
        
        
            // Reached when no cached entry and no candidate produced an instance.
            return null;
        }

        private void RegisterTypeResolution<T>(string cteAssemblyName, string cteClassName, ref XmlNode ndResolve, Type foundType)
        {
            RegisterTypeResolution(typeof(T), cteAssemblyName, cteClassName, ref ndResolve, foundType);
        }

        /// <summary>
        /// Stores the chosen assembly's full display name and the class name, then saves the file
        /// at once. A child element missing from an existing entry is added.
        /// </summary>
        private void RegisterTypeResolution(Type interfaceType, string cteAssemblyName, string cteClassName, ref XmlNode ndResolve, Type foundType)
        {
            Assembly asm = foundType.Assembly;
            if (ndResolve == null)
            {
                ndResolve = _xmlUsed.CreateElement("resolve");
                XmlAttribute xtr = _xmlUsed.CreateAttribute("interface");
                ndResolve.Attributes.Append(xtr).Value = interfaceType.FullName;
                // The full display name includes the name, version, culture and token, so the
                // Assembly.Load in CreateInstance later loads this exact version.
                ndResolve.AppendChild(_xmlUsed.CreateElement(cteAssemblyName)).InnerText = asm.GetName().ToString();
                ndResolve.AppendChild(_xmlUsed.CreateElement(cteClassName)).InnerText = foundType.FullName;
                _xmlUsed.DocumentElement.AppendChild(ndResolve);
            }
            else
            {
                XmlNode ndName = ndResolve.SelectSingleNode(cteAssemblyName) ?? ndResolve.AppendChild(_xmlUsed.CreateElement(cteAssemblyName));
                XmlNode ndClassName = ndResolve.SelectSingleNode(cteClassName) ?? ndResolve.AppendChild(_xmlUsed.CreateElement(cteClassName));
                ndName.InnerText = asm.GetName().ToString();
                ndClassName.InnerText = foundType.FullName;

            }
            _xmlUsed.Save(_pathUsed);
        }

        /// <summary>
        /// Removes and returns the candidate whose assembly version scores highest. It returns null
        /// for an empty list. On a tie the earliest candidate wins, because only a strictly greater
        /// score replaces the current one.
        /// </summary>
        public Type PopMaxVersion(List<Type> candidates)
        {
            if (candidates.Count == 0)
            {
                return null;
            }

            Type maxType = null;
            if (candidates.Count == 1)
            {
                maxType = candidates[0];
            }
            else
            {
                ulong maxNumberVersionFound = 0;
                foreach (Type potentialCandidate in candidates)
                {
                    string strAssVersion = Assembly.GetAssembly(potentialCandidate).GetName().Version.ToString();
                    if (maxType == null)
                    {//ES EL PRIMER CANDIDATO
                        maxType = potentialCandidate;
                        maxNumberVersionFound = CalculateNumberForVersion(strAssVersion);
                    }
                    else
                    {//NO ES EL PRIMER CANDIDATO
                        ulong currentNumber = CalculateNumberForVersion(strAssVersion);
                        if (currentNumber > maxNumberVersionFound)
                        {
                            maxType = potentialCandidate;
                            maxNumberVersionFound = currentNumber;
                        }
                    }
                }
            }
        
        
            // List.Remove drops the first occurrence, which is the chosen entry.
            candidates.Remove(maxType);
            return maxType;
        }

        private ulong CalculateNumberForVersion(string version)
        {
            string[] arrversion = version.Split('.');
            ulong retNumber = 0;
            int power = 3;
            foreach (string part in arrversion)
            {
                retNumber = checked(retNumber + (ulong)Math.Round(Conversions.ToDouble(part) * Math.Pow(65536, power)));
                power -= 1;
            }

            return retNumber;
        }


        /// <summary>
        /// Collects the catalogue types whose GetInterfaces list contains interfaceType itself,
        /// compared by Type identity, unless ChechIsValidImplementation rejects them. Any exception
        /// yields an empty list, which makes CreateInstance return null.
        /// </summary>
        private List<Type> GetCandidates(Type interfaceType, params object[] args)
        {
            try
            {
            
                List<Type> retCandidates = new List<Type>();

                foreach (Type asmTypes in _lorvivexTypes)
                {
                    asmTypes.GetInterfaces();
                    Type[] interfaceTypes = asmTypes.GetInterfaces();
                    for (int i = 0; i < interfaceTypes.Length; i++)
                    {
                        if (interfaceTypes[i] == interfaceType)
                        {
                            if (ChechIsValidImplementation(interfaceType, asmTypes))
                            {
                                retCandidates.Add(asmTypes);
                            }
                        }

                    }
                }
            
            
                return retCandidates;
            } catch (Exception x) {
            
                return new List<Type>();
            }
        }

        private bool ChechIsValidImplementation<T>(Type asmType)
        {
            return ChechIsValidImplementation(typeof(T), asmType);
        }

        /// <summary>
        /// Returns false only when the type carries a NotImplementationOf attribute, inherited ones
        /// included, whose Tipo names the interface. The attribute is recognised by its full type
        /// name and read through reflection, so a same-named attribute from another copy of this
        /// assembly also counts.
        /// </summary>
        private bool ChechIsValidImplementation(Type interfaceType, Type asmType)
        {

            object[] arrAtributos = Attribute.GetCustomAttributes(asmType, true);
            if (arrAtributos.Length > 0)
            {
                foreach (object objAtributoActual in arrAtributos)
                {
                    if (String.Compare(objAtributoActual.GetType().FullName, typeof(NotImplementationOf).FullName, StringComparison.Ordinal) == 0)
                    {
                        PropertyInfo propTipo = objAtributoActual.GetType().GetProperty("Tipo");
                        Type tipoExcluido = propTipo == null ? null : propTipo.GetValue(objAtributoActual, null) as Type;
                        if (tipoExcluido != null && String.Compare(tipoExcluido.FullName, interfaceType.FullName, StringComparison.Ordinal) == 0)
                        {
                            return false;
                        }
                    }
                }
            }
        

            return true;
        }


    }



    /// <summary>
    /// Marks a class so that GetCandidates skips it for the given interface. AttributeUsage leaves
    /// Inherited at its default of true, so subclasses inherit the exclusion.
    /// </summary>
    [AttributeUsage(AttributeTargets.Class)]
    public class NotImplementationOf : Attribute
    {
    
        private Type _tipo;
    
        public NotImplementationOf(Type tipo)
        {
            _tipo = tipo;
        }
    
        public Type Tipo
        {
            get
            {
                return _tipo;
            }
        }
    }

}
