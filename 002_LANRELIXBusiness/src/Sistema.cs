/*
 * Business layer for the system identification record. The constructor runs the same public key
 * token check as the other business classes and creates _Data. GetByCodigo and Delete pass
 * straight through. Insert always runs Verificar_Erros before writing, with no bypass switch.
 * Codes are byte values, so only 1 to 255 pass validation.
 */
using System;
using System.Data;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using LANRELIX.Data;
using LANRELIX.Objects;

namespace LANRELIX.Business
{
    public class Sistema
    {

        private LANRELIX.Data.Sistema _Data;


        public Sistema()
        {
            _Data = new LANRELIX.Data.Sistema();
            // Throws "Acesso negado." when the entry executable's public key token differs in
            // length or in any byte from this assembly's.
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

        public DataSet GetByCodigo(byte Value)
        {
            try {
                return _Data.GetByCodigo(Value);
            } catch (Exception ex) {
                ProjectData.SetProjectError(ex);
                throw;
            }
        }

        /// <summary>
        /// Item is passed by ref to both validation and the data layer, so any change either makes
        /// is visible to the caller.
        /// </summary>
        public void Insert(ref LANRELIX.Objects.Sistema Item)
        {
            try {
                Verificar_Erros(ref Item, true);
                _Data.Insert(ref Item);
            } catch (Exception ex) {
                ProjectData.SetProjectError(ex);
                throw;
            }
        }

        public void Delete(byte Codigo)
        {
            try {
                _Data.Delete(Codigo);
            } catch (Exception ex) {
                ProjectData.SetProjectError(ex);
                throw;
            }
        }

        /// <summary>
        /// Collects every failed rule before throwing, so one call reports all problems. A code of
        /// 0 is invalid. A positive code already stored is rejected only when Novo is true. Nome,
        /// Version_Major, Version_Minor, Version_Revision and Developer must each be non-null and
        /// non-empty. For example, code 1 stored, Novo true and an empty Developer produce two
        /// lines of errors.
        /// </summary>
        private void Verificar_Erros(ref LANRELIX.Objects.Sistema Item, bool Novo)
        {
            string Erros = "";
            try {
                if (Item.Codigo > 0)
                {
                    // Non-short-circuit `&` means the lookup runs even when Novo is false; only
                    // the result depends on Novo.
                    if (_Data.GetByCodigo(Item.Codigo).Tables[0].Rows.Count > 0 & Novo)
                    {
                        Erros = Erros + "Código já existente.\r\n";
                    }
                } else {
                    Erros = Erros + "Código inválido.\r\n";
                }
                if (string.IsNullOrEmpty(Item.Nome))
                {
                    Erros = Erros + "Nome inválido.\r\n";
                }
                if (string.IsNullOrEmpty(Item.Version_Major))
                {
                    Erros = Erros + "Version Major inválida.\r\n";
                }
                if (string.IsNullOrEmpty(Item.Version_Minor))
                {
                    Erros = Erros + "Version Minor inválida.\r\n";
                }
                if (string.IsNullOrEmpty(Item.Version_Revision))
                {
                    Erros = Erros + "Version Revision inválida.\r\n";
                }
                if (string.IsNullOrEmpty(Item.Developer))
                {
                    Erros = Erros + "Developer inválido.\r\n";
                }
                if (Erros.Length > 0)
                {
                    // Messages here are hard-coded rather than read from resources, and they are
                    // thrown as a plain Exception, not a BusinessException.
                    throw new Exception("Erros: \r\n" + Erros);
                }
            } catch (Exception ex) {
                ProjectData.SetProjectError(ex);
                throw;
            }
        }
    }
}
