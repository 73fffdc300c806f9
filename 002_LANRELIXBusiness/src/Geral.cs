/*
 * Static facade for application-wide settings and helpers. DatabaseInfo, AutoCommit, the
 * transaction calls, DataHora and the text helpers all delegate to static members of
 * LANRELIX.Data.Geral, so setting DatabaseInfo here changes what the data layer holds.
 * CurrentLanguage is stored only in this class. Functions exposes one shared
 * LANRELIX.Functions.Geral instance created when the type initializes; Contatos uses it for CPF
 * and CNPJ checks. Verificar_BD compares the stored system record with the caller's expected
 * identity.
 */
using System;
using System.Data;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using LANRELIX.Functions;

namespace LANRELIX.Business
{
    public sealed class Geral
    {

        public static LANRELIX.Objects.Database.OleDBDatabase DatabaseInfo {
            get {
                return LANRELIX.Data.Geral.DatabaseInfo;
            }
            set {
                LANRELIX.Data.Geral.DatabaseInfo = value;
            }
        }

        /// <summary>
        /// Held only here, with no link to the data layer; it keeps the enum's default until
        /// something assigns it.
        /// </summary>
        private static LANRELIX.Objects.Geral.eLanguage _CurrentLanguage;

        public static LANRELIX.Objects.Geral.eLanguage CurrentLanguage {
            get {
                return _CurrentLanguage;
            }
            set {
                _CurrentLanguage = value;
            }
        }

        public static bool AutoCommit {
            get {
                return LANRELIX.Data.Geral.AutoCommit;
            }
        }

        public static void BeginTransaction()
        {
            LANRELIX.Data.Geral.BeginTransaction();
        }

        public static void Commit()
        {
            LANRELIX.Data.Geral.Commit();
        }

        public static void RollBack()
        {
            LANRELIX.Data.Geral.RollBack();
        }

        public static void CancelTransaction()
        {
            LANRELIX.Data.Geral.CancelTransaction();
        }

        public static DateTime DataHora()
        {
            try {
                return LANRELIX.Data.Geral.DataHora();
            } catch (Exception ex) {
                ProjectData.SetProjectError(ex);
                throw;
            }
        }

        #region "Functions"
        /// <summary>
        /// Created once at type initialization and shared by every caller through Functions.
        /// </summary>
        private static LANRELIX.Functions.Geral _Functions = new LANRELIX.Functions.Geral();

        public static LANRELIX.Functions.Geral Functions {
            get { return _Functions; }
        }

        #endregion

        public static string Texto_Pesquisa(string Texto)
        {
            return LANRELIX.Data.Geral.Texto_Pesquisa(Texto);
        }

        public static string Texto_Puro(string Texto)
        {
            return LANRELIX.Data.Geral.Texto_Puro(Texto);
        }

        /// <summary>
        /// Reads the Sistema row with code 1 and returns true only when Nome, Version_Major,
        /// Version_Minor and Developer all equal the arguments, ignoring case through ToUpper. A
        /// missing row returns false.
        /// </summary>
        public static bool Verificar_BD(string SISTEMA, string VERSION_MAJOR, string VERSION_MINOR, string DEVELOPER)
        {
            try {
                LANRELIX.Data.Sistema sistema = new LANRELIX.Data.Sistema();
                DataTable dtSistema = sistema.GetByCodigo(1).Tables[0];
                if (dtSistema.Rows.Count > 0)
                {
                    // Non-short-circuit `&`, so all four comparisons are evaluated;
                    // Version_Revision is not compared.
                    if (dtSistema.Rows[0]["Nome"].ToString().ToUpper() == SISTEMA.ToUpper() & dtSistema.Rows[0]["Version_Major"].ToString().ToUpper() == VERSION_MAJOR.ToUpper() & dtSistema.Rows[0]["Version_Minor"].ToString().ToUpper() == VERSION_MINOR.ToUpper() & dtSistema.Rows[0]["Developer"].ToString().ToUpper() == DEVELOPER.ToUpper())
                    {
                        return true;
                    } else {
                        return false;
                    }
                } else {
                    return false;
                }
            } catch (Exception ex) {
                ProjectData.SetProjectError(ex);
                // Any failure, including a null argument, is replaced by a DatabaseException
                // carrying the DB_ERROR text; the original exception survives only in ProjectData.
                throw new LANRELIX.Objects.Geral.DatabaseException(Business.My.Resources.Strings.DB_ERROR);
            }
        }
    }
}
