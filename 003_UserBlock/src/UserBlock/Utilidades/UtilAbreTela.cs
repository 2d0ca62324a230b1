/*
 * Swaps the main window's product configuration area to the screen for a Lansaro product, and
 * opens the recorder info and recorder config dialogs over that window. Inicie must run first,
 * because every other method reads the stored window. The current screen is kept in static state,
 * so asking for the same screen type again leaves the existing one in place.
 */
using Lansaro_Componentes;
using Lansaro_Componentes.Enumeradores;
using Lansaro_Componentes.ObjetosDeNegocio;
using System.Windows;
using UserBlock.Formularios;
using UserBlock.UserControls;

namespace UserBlock.Utilidades
{
    class UtilAbreTela
    {
        static MainWindow _Principal = null;
        static UIElement _UserControlAtual = null;

        public static void Inicie(MainWindow Principal)
        {
            _Principal = Principal;
        }

        /// <summary>
        /// Each of these four products gets a new config control; any other product value opens
        /// nothing.
        /// </summary>
        public static void AbraUserControl(ProdutoLansaro ProdutoLansaro)
        {
            switch (ProdutoLansaro.Produto)
            {
                case ProdutosLansaro.RastreioIP:
                    AbraUserControl( new ConfigEvoIP() );
                    break;

                case ProdutosLansaro.RastreioE1:
                    AbraUserControl( new ConfigE1() );
                    break;

                case ProdutosLansaro.Rastreio:
                    AbraUserControl( new ConfigMonolinha() );
                    break;

                case ProdutosLansaro.Voip:
                    AbraUserControl( new ConfigVoip() );
                    break;
            }
        }

        static void AbraUserControl(UIElement UserControl)
        {
            // Screens are compared by type only, so picking the same product again discards the
            // new instance and keeps the shown screen with whatever the user had entered.
            if (!ehMesmaTela(UserControl))
            {
                _Principal.stackConfigProduto.Children.Clear();
                _Principal.stackConfigProduto.Children.Add(UserControl);
                _Principal.TelaEmConfiguracao = UserControl;
                _UserControlAtual = UserControl;
            }
        }

        static bool ehMesmaTela(UIElement UserControl)
        {
            // Before any screen has been shown, every request counts as a change.
            if (_UserControlAtual == null)
                return false;
            return UserControl.GetType().Equals(_UserControlAtual.GetType());
        }

        public static void AbreTelaInformacoesGravadorEvoIP(RastreioIP Hardware)
        {
            frmInfoGrv frm = new frmInfoGrv(Hardware);
            frm.Owner = _Principal;
            // Both dialogs are modal, owned by the main window and centred on it, so the call
            // returns only when the dialog closes.
            frm.WindowStartupLocation = WindowStartupLocation.CenterOwner;
            frm.ShowActivated = true;
            frm.ShowDialog();
        }

        public static void AbreTelaConfigGravador(RastreioIP Hardware, ConfigEvoIP UsrConfigEvoIP)
        {
            FrmConfigGravador frm = new FrmConfigGravador(Hardware, UsrConfigEvoIP);
            frm.Owner = _Principal;
            frm.WindowStartupLocation = WindowStartupLocation.CenterOwner;
            frm.ShowActivated = true;
            frm.ShowDialog();
        }
    }
}
