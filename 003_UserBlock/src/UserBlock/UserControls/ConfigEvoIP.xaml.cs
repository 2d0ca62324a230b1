/*
 * WPF user control; its constructor only loads the XAML layout.
 */
using System.Windows.Controls;

namespace UserBlock.UserControls
{
    public partial class ConfigEvoIP : UserControl
    {
        public ConfigEvoIP()
        {
            InitializeComponent();
        }
    }
}
