using Lansaro_Componentes.ObjetosDeNegocio;
using System.Windows.Controls;
using System.Windows.Input;
using UserBlock.Utilidades;

namespace UserBlock.UserControls
{
    /// <summary>
    /// Bloco de um produto; escolhê-lo abre a tela do produto.
    /// </summary>
    public partial class Produto : UserControl
    {
        public ProdutoLansaro ProdutoLansaro;

        public Produto()
        {
            InitializeComponent();
        }

        void Produto_MouseLeftButtonUp(object sender, MouseButtonEventArgs e)
        {
            UtilAbreTela.AbraUserControl(ProdutoLansaro);
        }
    }
}
