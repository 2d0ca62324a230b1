/*
 * WPF user control whose constructor just loads its XAML layout.
 */
using System.Windows.Controls;

namespace UserBlock.UserControls
{
    public partial class ConfigMonolinha : UserControl
    {
        public ConfigMonolinha()
        {
            InitializeComponent();
        }
    }
}
