/*
 * Supplies the base factory with the .NET 4 global assembly cache root, built from the windir
 * environment variable plus Microsoft.NET\assembly.
 */
using System;
using System.IO;

namespace InterfaceFactoryFromGAC40
{
    public class Factory : FactoryBase {
    

        public Factory() : base()
        {
        


        }
    
        protected override string GetMainAssemblyDirPath()
        {
            return Path.Combine(Environment.GetEnvironmentVariable("windir"), @"Microsoft.NET\assembly");
        
        }
    
    }

}
