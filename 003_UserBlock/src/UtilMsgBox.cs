/*
 * Shows modal OK message boxes titled "Lansaro Configurador", with either a warning icon or an
 * information icon.
 */
using System.Windows;

class UtilMsgBox
{
    public static void ExibaMsgAdvertencia(string Msg)
    {
        MessageBox.Show(Msg, "Lansaro Configurador", MessageBoxButton.OK, MessageBoxImage.Exclamation);
    }

    public static void ExibaMsgSucesso(string Msg)
    {
        MessageBox.Show(Msg, "Lansaro Configurador", MessageBoxButton.OK, MessageBoxImage.Asterisk);
    }
}
