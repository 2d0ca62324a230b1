/*
 * Window whose constructor takes a RastreioIP, then loads its XAML layout.
 */
using Lansaro_Componentes;
using System.Windows;

namespace UserBlock.Formularios
{
    public partial class frmInfoGrv : Window
    {
        public frmInfoGrv(RastreioIP Hardware)
        {
            InitializeComponent();
        }
    }
}
