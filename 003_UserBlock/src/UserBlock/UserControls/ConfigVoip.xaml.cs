/*
 * WPF user control; the constructor only loads its XAML layout.
 */
using System.Windows.Controls;

namespace UserBlock.UserControls
{
    public partial class ConfigVoip : UserControl
    {
        public ConfigVoip()
        {
            InitializeComponent();
        }
    }
}
