/*
 * Wraps LANRELIX.Data.Database for running ad-hoc commands. The parameterless constructor only
 * performs the public key token check. The DatabaseInfo overload chains to it and then creates
 * Data. Callers set CommandText, add parameters with Create_Parameter, then call Execute or
 * ExecuteNonQuery. Each of these forwards to the same Data instance.
 */
using System;
using System.Data;
using System.Data.OleDb;
using Microsoft.VisualBasic;
using LANRELIX.Data;
using LANRELIX.Objects;

namespace LANRELIX.Business
{
    public class Database
    {

        private LANRELIX.Data.Database Data;


        /// <summary>
        /// Data is assigned only by the DatabaseInfo overload, so the members below need an
        /// instance built with it.
        /// </summary>
        public Database()
        {
            byte[] DLL = System.Reflection.Assembly.GetExecutingAssembly().GetName().GetPublicKeyToken();
            byte[] EXE = System.Reflection.Assembly.GetEntryAssembly().GetName().GetPublicKeyToken();
            if (DLL.Length != EXE.Length)
            {
                throw new ApplicationException("Acesso negado.");
            }
            int I = 0;
            while (I <= DLL.Length - 1)
            {
                if (DLL[I] != EXE[I])
                {
                    throw new ApplicationException("Acesso negado.");
                }
                checked { I += 1; }
            }
        }

        public Database(LANRELIX.Objects.Database.OleDBDatabase DatabaseInfo) : this()
        {
            Data = new LANRELIX.Data.Database(DatabaseInfo);
        }

        public string CommandText {
            get {
                return Data.CommandText;
            }
            set {
                Data.CommandText = value;
            }
        }

        public void Create_Parameter(string Name, object Value, DbType Type)
        {
            Data.Create_Parameter(Name, Value, Type);
        }

        public DataSet Execute()
        {
            return Data.Execute();
        }

        public int ExecuteNonQuery()
        {
            return Data.ExecuteNonQuery();
        }
    }
}
