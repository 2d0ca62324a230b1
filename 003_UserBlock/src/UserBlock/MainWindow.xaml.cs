using Lansaro_Componentes.ObjetosDeNegocio;
using System.Collections.Generic;
using System.Windows;
using UserBlock.Utilidades;

namespace UserBlock
{
    /// <summary>
    /// Janela principal: os blocos dos produtos à esquerda e a tela do produto escolhido à direita.
    /// </summary>
    public partial class MainWindow : Window
    {
        public UIElement TelaEmConfiguracao = null;
        public List<ProdutoLansaro> ProdutosInstalados = new List<ProdutoLansaro>();

        public MainWindow()
        {
            InitializeComponent();
            UtilAbreTela.Inicie(this);
            UtilProduto.CarregueProdutos(this);
        }
    }
}
