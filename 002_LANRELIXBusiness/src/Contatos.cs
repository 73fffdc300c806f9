/*
 * Provides the business layer for contacts. The constructor refuses to build the object unless the
 * entry executable's public key token matches this assembly's. Reads and searches pass straight to
 * LANRELIX.Data.Contatos. Insert and Update can run Verificar_Erros before writing. Insert first
 * replaces a zero Codigo with Proximo_Codigo. Validation gathers every problem into one message
 * and throws a single BusinessException. Each method records a caught exception with
 * ProjectData.SetProjectError and rethrows it with `throw;`, so the caller still gets the original
 * exception and stack.
 */
using System;
using System.Data;
using LANRELIX.Data;
using LANRELIX.Objects;
using Microsoft.VisualBasic.CompilerServices;

namespace LANRELIX.Business
{
    public class Contatos
    {

        /// <summary>
        /// Data-access object created in the constructor; every read, lookup and write in this
        /// class goes through this one instance.
        /// </summary>
        LANRELIX.Data.Contatos Data;

        /// <summary>
        /// Starts false; when true, Insert and Update skip Verificar_Erros completely, so duplicate
        /// or invalid codes and names go straight to Data.
        /// </summary>
        private bool _ByPassVerification;

        public bool ByPassVerification {
            get { return _ByPassVerification; }
            set { _ByPassVerification = value; }
        }

        /// <summary>
        /// Starts true; when false, only the CPF/CNPJ digit check is skipped, while the code, name
        /// and birth-date checks still run.
        /// </summary>
        private bool _VerificarCNPJCPF;

        public bool VerificarCNPJCPF {
            get { return _VerificarCNPJCPF; }
            set { _VerificarCNPJCPF = value; }
        }

        public Contatos()
        {
            Data = new LANRELIX.Data.Contatos();
            _ByPassVerification = false;
            _VerificarCNPJCPF = true;
            // Compares this assembly's public key token with the entry executable's, byte by byte;
            // a length difference or any differing byte throws "Acesso negado." and no instance is
            // created.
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


        /// <summary>
        /// Takes the first row returned by GetLastByCodigo and adds 1 to its Codigo through VB
        /// late-bound addition, then converts the result to uint; for example a stored 41 gives 42,
        /// and an empty table gives 1.
        /// </summary>
        public UInt32 Proximo_Codigo {
            get {
                try {
                    DataSet ds = Data.GetLastByCodigo();
                    if (ds.Tables[0].Rows.Count > 0)
                    {
                        return Conversions.ToUInteger(Operators.AddObject(ds.Tables[0].Rows[0]["Codigo"], 1));
                    } else {
                        return 1;
                    }
                } catch (Exception ex) {
                    // Stores the exception in the Visual Basic Err state before rethrowing; the
                    // same pattern closes every method here.
                    ProjectData.SetProjectError(ex);
                    throw;
                }
            }
        }

        public DataSet GetByCodigo(uint Value)
        {
            try {
                return Data.GetByCodigo(Value);
            } catch (Exception ex) {
                ProjectData.SetProjectError(ex);
                throw;
            }
        }

        public DataSet GetByNome(string Value)
        {
            try {
                return Data.GetByNome(Value);
            } catch (Exception ex) {
                ProjectData.SetProjectError(ex);
                throw;
            }
        }

        public DataSet GetAll()
        {
            try {
                return Data.GetAll();
            } catch (Exception ex) {
                ProjectData.SetProjectError(ex);
                throw;
            }
        }

        public DataSet GetByLetra(string Letra)
        {
            try {
                return Data.GetByLetra(Letra);
            } catch (Exception ex) {
                ProjectData.SetProjectError(ex);
                throw;
            }
        }

        public DataSet Search(string Value)
        {
            try {
                return Data.Search(Value);
            } catch (Exception ex) {
                ProjectData.SetProjectError(ex);
                throw;
            }
        }

        /// <summary>
        /// Item is passed by ref, so a code assigned here is visible to the caller after the
        /// insert.
        /// </summary>
        public void Insert(ref LANRELIX.Objects.Contato Item)
        {
            try {
                //Auto Numeração do código, caso ele não tenha sido informado.
                if (Item.Codigo == 0)
                {
                    // Assigned before validation, so Verificar_Erros sees a nonzero code and
                    // checks it against the stored codes instead of reporting CODIGO_INVALIDO.
                    Item.Codigo = Proximo_Codigo;
                }
                //Verifica os erros na classe antes de inseri-la no banco de dados.
                //A verificação de erros não é obrigatória, utilize caso seja realmente necessário,
                //por exemplo: o programador quer impedir a inserção de um item sem código no banco,
                //com o mesmo nome de outro existente ou seja lá o que for...
                if (!ByPassVerification)
                {
                    Verificar_Erros(ref Item, true);
                }
                Data.Insert(ref Item);
            } catch (Exception ex) {
                ProjectData.SetProjectError(ex);
                throw;
            }
        }

        public void Update(uint Codigo, ref LANRELIX.Objects.Contato Item)
        {

            try {
                //Verifica os erros na classe antes de atualizá-la no banco de dados.
                //A verificação de erros não é obrigatória, utilize caso seja realmente necessário,
                //por exemplo: o programador quer impedir a atualização de um item para um que já exista
                //no banco de dados...
                if (!ByPassVerification)
                {
                    // Passing the row's current Codigo lets validation accept an item that keeps
                    // its own code or name, instead of flagging it as a duplicate of itself.
                    Verificar_Erros(ref Item, false, Codigo);
                }
                Data.Update(Codigo, ref Item);
            } catch (Exception ex) {
                ProjectData.SetProjectError(ex);
                throw;
            }

        }

        public void Delete(uint Codigo)
        {

            try {
                Data.Delete(Codigo);
            } catch (Exception ex) {
                ProjectData.SetProjectError(ex);
                throw;
            }
        }

        public void DeleteAll()
        {
            try {
                Data.DeleteAll();
            } catch (Exception ex) {
                ProjectData.SetProjectError(ex);
                throw;
            }
        }

        /// <summary>
        /// Codigo is 0 for inserts and the edited row's code for updates. A positive Item.Codigo is
        /// looked up only when it differs from that code. A name is a duplicate when the first row
        /// GetByNome returns has a different Codigo. For example, when updating contact 7 named
        /// Ana, a returned row with code 7 passes and one with code 9 adds NOME_EXISTENTE. Empty
        /// CNPJCPF is not checked, and a DataNascimento equal to DateTime.MaxValue counts as
        /// missing.
        /// </summary>
        private void Verificar_Erros(ref LANRELIX.Objects.Contato Item, bool Novo, uint Codigo = 0)
        {
            string Erros = "";
            try {
                if (Item.Codigo > 0)
                {
                    if (Item.Codigo != Codigo)
                    {
                        if (Data.GetByCodigo(Item.Codigo).Tables[0].Rows.Count > 0)
                        {
                            Erros = Erros + My.Resources.Strings.CODIGO_EXISTENTE + "\r\n";
                        }
                    }
                } else {
                    Erros = Erros + My.Resources.Strings.CODIGO_INVALIDO + "\r\n";
                }
                if (!string.IsNullOrEmpty(Item.Nome))
                {
                    DataTable dtNome = Data.GetByNome(Item.Nome).Tables[0];
                    // Late-bound comparison of the uint parameter with the column value; the final
                    // false selects binary rather than text comparison.
                    if (dtNome.Rows.Count > 0 && Operators.ConditionalCompareObjectNotEqual(Codigo, dtNome.Rows[0]["Codigo"], false))
                    {
                        Erros = Erros + My.Resources.Strings.NOME_EXISTENTE + "\r\n";
                    }
                    dtNome = null;
                } else {
                    Erros = Erros + My.Resources.Strings.NOME_INVALIDO + "\r\n";
                }
                if (VerificarCNPJCPF)
                {
                    if (!string.IsNullOrEmpty(Item.CNPJCPF))
                    {
                        // FISICA is validated as a CPF; every other Tipo is validated as a CNPJ.
                        if (Item.Tipo == Contato.eTipo.FISICA)
                        {
                            if (!Geral.Functions.CPF_Correto(Item.CNPJCPF))
                            {
                                Erros = Erros + My.Resources.Strings.CPF_INVALIDO + "\r\n";
                            }
                        } else {
                            if (!Geral.Functions.CNPJ_Correto(Item.CNPJCPF))
                            {
                                Erros = Erros + My.Resources.Strings.CNPJ_INVALIDO + "\r\n";
                            }
                        }
                    }
                }
                if (DateTime.Compare(Item.DataNascimento, DateTime.MaxValue) == 0)
                {
                    Erros = Erros + My.Resources.Strings.DATA_NASCIMENTO_INVALIDA + "\r\n";
                }
                if (Erros.Length > 0)
                {
                    // The message is the ERROS resource, a colon, then one line per failed check;
                    // Item.Nome goes along as the second argument. The throw passes through the
                    // catch below and is rethrown unchanged.
                    throw new LANRELIX.Objects.Geral.BusinessException(My.Resources.Strings.ERROS + ":\r\n" + Erros, Item.Nome);
                }
            } catch (Exception ex) {
                ProjectData.SetProjectError(ex);
                throw;
            }
        }
    }
}
