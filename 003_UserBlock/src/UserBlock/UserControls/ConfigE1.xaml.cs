/*
 * WPF user control whose constructor only loads its XAML layout.
 */
using System.Windows.Controls;

namespace UserBlock.UserControls
{
    public partial class ConfigE1 : UserControl
    {
        public ConfigE1()
        {
            InitializeComponent();
        }
    }
}
