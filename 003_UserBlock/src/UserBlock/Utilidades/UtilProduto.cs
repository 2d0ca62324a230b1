/*
 * Builds the product list in the main window. Each Lansaro product from the product service
 * becomes a Produto tile, framed and coloured blue when installed and grey when not. The tiles go
 * into a static list, which is sorted so installed products come first and is then placed in the
 * window's product stack. The first tile's configuration screen is then opened through
 * UtilAbreTela. A separate method maps the config screen currently shown back to its product enum
 * value.
 */
using Lansaro_Componentes.Enumeradores;
using Lansaro_Componentes.ObjetosDeNegocio;
using Lansaro_Componentes.Servicos;
using Lansaro_Componentes.Utilidades;
using System;
using System.Collections.Generic;
using System.IO;
using System.Windows;
using System.Windows.Media;
using UserBlock.UserControls;

namespace UserBlock.Utilidades
{
    class UtilProduto
    {
        /// <summary>
        /// CrieProduto adds to this static list; CarregueProdutos does not clear it, so tiles from
        /// earlier calls stay in it.
        /// </summary>
        static List<Produto> _ListaUserControlProduto = new List<Produto>();

        public static void CarregueProdutos(MainWindow JanelaPrincipal)
        {
            ServicoDeProdutoLansaro SrvProdutoLansaro = new ServicoDeProdutoLansaro();
            List<ProdutoLansaro> Produtos = SrvProdutoLansaro.ObtenhaTodosProdutosLansaro();

            foreach (ProdutoLansaro Produto in Produtos)
            {
                if (Produto.EstaInstalado) TrateProdutoInstalado(Produto, JanelaPrincipal);
                else TrateProdutoNaoInstalado(Produto, JanelaPrincipal);
            }

            //Mostra os produtos ordenados(os produtos instalados aparecem antes)
            MostreProdutos(JanelaPrincipal);
        }


        static void MostreProdutos(MainWindow JanelaPrincipal)
        {
            JanelaPrincipal.stackProdutos.Children.Clear();
            
            // Booleans order false before true, and comparing y to x makes the order descending,
            // so installed tiles come first. List.Sort is not stable, so the order within each
            // group is not guaranteed.
            _ListaUserControlProduto.Sort((x, y) => y.ProdutoLansaro.EstaInstalado.CompareTo(x.ProdutoLansaro.EstaInstalado));
            
            foreach (Produto UserC in _ListaUserControlProduto)
            {
                JanelaPrincipal.stackProdutos.Children.Add(UserC);
            }

            // Opens the first tile's screen, which is an installed product whenever any product is
            // installed.
            if (_ListaUserControlProduto.Count > 0)
                UtilAbreTela.AbraUserControl(_ListaUserControlProduto[0].ProdutoLansaro);
        }

        static void TrateProdutoInstalado(ProdutoLansaro P, MainWindow Tela)
        {
            // Diretorio starts as the app image folder and is then overwritten with the product
            // image path.
            string Diretorio = UtilDiretorio.ObtenhaDiretorioImagensDiretorioApp();
            string Moldura = Path.Combine(Diretorio, "moldura.png");
            string Engrenagem = Path.Combine(Diretorio, "config_azul.png");

            // A product value not listed here leaves Diretorio as the folder itself, and that
            // folder path is passed to CrieProduto as the image.
            switch (P.Produto)
            {
                case ProdutosLansaro.Rastreio: Diretorio = Path.Combine(Diretorio, "usb.png");
                    break;

                case ProdutosLansaro.RastreioIP: Diretorio = Path.Combine(Diretorio, "ip_evo.png");
                    break;

                case ProdutosLansaro.Voip: Diretorio = Path.Combine(Diretorio, "voip.png");
                    break;

                case ProdutosLansaro.RastreioE1: Diretorio = Path.Combine(Diretorio, "e1.png");
                    break;
            }

            CrieProduto(Moldura, Diretorio, Engrenagem, P, Tela);
        }

        static void TrateProdutoNaoInstalado(ProdutoLansaro P, MainWindow Tela)
        {
            string Diretorio = UtilDiretorio.ObtenhaDiretorioImagensDiretorioApp();
            // Same layout as TrateProdutoInstalado, but with the grey frame, the plain gear and
            // the _cinza image set.
            string Moldura = Path.Combine(Diretorio, "moldura_cinza.png");
            string Engrenagem = Path.Combine(Diretorio, "config.png");
           
            switch (P.Produto)
            {
                case ProdutosLansaro.Rastreio: Diretorio = Path.Combine(Diretorio, "usb_cinza.png");
                    break;

                case ProdutosLansaro.RastreioIP: Diretorio = Path.Combine(Diretorio, "ip_evo_cinza.png");
                    break;

                case ProdutosLansaro.Voip: Diretorio = Path.Combine(Diretorio, "voip_cinza.png");
                    break;

                case ProdutosLansaro.RastreioE1: Diretorio = Path.Combine(Diretorio, "e1_cinza.png");
                    break;
            }

            CrieProduto(Moldura, Diretorio, Engrenagem, P, Tela);
        }

        static void CrieProduto(string Moldura, string Imagem, string Engrenagem, ProdutoLansaro P, MainWindow Tela)
        {
            Produto U = new Produto();

            UtilImagem.MostreImagem(U.moldura, Moldura);
            UtilImagem.MostreImagem(U.ImageProduto, Imagem);
            UtilImagem.MostreImagem(U.imgConfig, Engrenagem);

            U.lblNomeProduto.Content = P.DescricaoDoProduto;
            
            // The colour follows install status: blue #FF006699 when installed and grey #FF6D6D6D
            // otherwise, applied to both the name label and the config label.
            string ColorCode = P.EstaInstalado ? "#FF006699" : "#FF6D6D6D";
            Color MyColor = (Color)ColorConverter.ConvertFromString(ColorCode);
            U.lblNomeProduto.Foreground = new SolidColorBrush(MyColor);
            U.lblConfig.Foreground = new SolidColorBrush(MyColor);

            // The tile keeps its ProdutoLansaro so MostreProdutos can sort by it and open the
            // matching screen.
            U.ProdutoLansaro = P;
            
            // Installed products are also recorded on the window, one entry per tile created.
            if (P.EstaInstalado)
                Tela.ProdutosInstalados.Add(P);
                      
            _ListaUserControlProduto.Add(U);
        }

        /// <summary>
        /// Matches on the runtime type of the shown screen. Any other element, including null,
        /// reaches the ApplicationException at the end, so the nullable result is never null.
        /// </summary>
        public static ProdutosLansaro? ObtenhaProdutoLansaro(UIElement TelaEmConfig)
        {
            //Retorna o produto de integração através da tela corrente no configurador.
            //Caso venha a ser implementado um novo produto de integração, essa função tem que devidamente alterada.

            if (TelaEmConfig is ConfigEvoIP)
            {
                return ProdutosLansaro.RastreioIP;
            }
            else if (TelaEmConfig is ConfigE1)
            {
                return ProdutosLansaro.RastreioE1;
            }
            else if (TelaEmConfig is ConfigMonolinha)
            {
                return ProdutosLansaro.Rastreio;
            }

            throw new ApplicationException("Produto não implementado para obtenção da integração.");
        }
    }
}
