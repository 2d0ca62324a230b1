/*
 * Builds the per-channel user tile showing the channel number, the user name and the photo. Users
 * come from the channel-user service once, are padded with placeholder users for channels 1 to
 * 128, and are cached statically, so database changes after the first load are not seen.
 */
using Lansaro_Componentes.ObjetosDeNegocio;
using Lansaro_Componentes.Servicos;
using Lansaro_Componentes.Utilidades;
using System.Collections.Generic;
using System.IO;
using UserBlock.UserControls;

namespace UserBlock.Utilidades
{
    class UtilUsuarioCanal
    {
        static List<UsuarioDoCanal> _ListaUsuarioCanal = null;
        static ServicoDeUsuarioDeCanal _SrvUsuarioCanal = null;

        public static UsrInfoCanal ObtenhaUserControlInfoCanal(int CanalReal, int PrimeiraLinha)
        {
            int CanalDeslocado = UtilCanal.ObtenhaNumeroCanalDeslocado(CanalReal, PrimeiraLinha);
            UsuarioDoCanal Usuario = ObtenhaUsuarioDoCanal(CanalDeslocado);

            if (Usuario != null)
            {
                UsrInfoCanal UsrCanal = new UsrInfoCanal();
                // Two-digit format: 7 gives "Canal 07" and 128 gives "Canal 128".
                string NumeroDoCanal = "Canal " + CanalDeslocado.ToString("00");
                UsrCanal.lblCanal.Content = NumeroDoCanal;
                // A placeholder user's name equals this label, so the tile shows "Sem usuário"
                // instead.
                UsrCanal.lblNomeUser.Content = NumeroDoCanal.Equals(Usuario.NomeDoUsuario) ? "Sem usuário" : Usuario.NomeDoUsuario;
                UtilImagem.MostreImagem(UsrCanal.UserImage, ObtenhaImagemUsuario(CanalDeslocado));

                return UsrCanal;
            }
            else
            {
                // Only shifted channels outside 1 to 128 that the database also lacks end here.
                return null;
            }
        }

        static UsuarioDoCanal ObtenhaUsuarioDoCanal(int CanalDeslocado)
        {
            foreach (UsuarioDoCanal U in ObtenhaTodosUsuarioCanal())
                if (U.CanalDoUsuario == CanalDeslocado)
                    return U;

            return null;
        }

        static List<UsuarioDoCanal> ObtenhaTodosUsuarioCanal()
        {
            if (_ListaUsuarioCanal == null)
            {
                //Obtem os usuário cadastrados no banco.
                _ListaUsuarioCanal = ObtenhaServicoDeUsuarioDeCanal().ObtenhaTodosUsuariosDeCanal();

                //Cria usuários que não foram cadastrados.
                for (int Canal = 1; Canal <= 128; Canal++)
                {
                    // Placeholders use the channel for both ids and "Canal NN" as the name, which
                    // matches the label test in ObtenhaUserControlInfoCanal. Each check scans the
                    // whole list.
                    if (!ListaUsuarioContem(Canal, _ListaUsuarioCanal))
                        _ListaUsuarioCanal.Add(new UsuarioDoCanal(Canal, Canal, "Canal " + Canal.ToString("00"), "", "", "", "", "", "", "", ""));
                }
            }

            return _ListaUsuarioCanal;
        }

        static bool ListaUsuarioContem(int Canal, List<UsuarioDoCanal> Lista)
        {
            foreach (UsuarioDoCanal Usuario in Lista)
                if (Usuario.CanalDoUsuario == Canal)
                    return true;

            return false;
        }

        public static string ObtenhaImagemUsuario(int Canal)
        {
            string Diretorio = UtilDiretorio.ObtenhaDiretorioImagemUsuarios();
            // Channel 7 maps to user_00007.jpg; if that file is missing, user_default.png from the
            // app image folder is used.
            string ImagemNoDiretorio = Path.Combine(Diretorio, "user_" + Canal.ToString("00000") + ".jpg");

            FileInfo F = new FileInfo(ImagemNoDiretorio);

            if (!F.Exists)
            {
                return Path.Combine(UtilDiretorio.ObtenhaDiretorioImagensDiretorioApp(), "user_default.png");
            }

            return F.FullName;
        }

        static ServicoDeUsuarioDeCanal ObtenhaServicoDeUsuarioDeCanal()
        {
            if (_SrvUsuarioCanal == null)
                _SrvUsuarioCanal = new ServicoDeUsuarioDeCanal();

            return _SrvUsuarioCanal;
        }
    }
}
