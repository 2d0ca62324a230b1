/*
 * Window whose constructor takes a RastreioIP and a ConfigEvoIP control, then loads its XAML
 * layout.
 */
using Lansaro_Componentes;
using System.Windows;
using UserBlock.UserControls;

namespace UserBlock.Formularios
{
    public partial class FrmConfigGravador : Window
    {
        public FrmConfigGravador(RastreioIP Hardware, ConfigEvoIP UsrConfigEvoIP)
        {
            InitializeComponent();
        }
    }
}
