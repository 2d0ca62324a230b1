/*
 * Loads an image file into a WPF Image control, reading the file at load time and bypassing caches
 * so a file replaced on disk shows its new content.
 */
using System;
using System.Net.Cache;
using System.Windows.Controls;
using System.Windows.Media.Imaging;

namespace UserBlock.Utilidades
{
    class UtilImagem
    {
        public static void MostreImagem(Image Controle, string Arquivo)
        {
            BitmapImage BitmapSource = new BitmapImage();

            BitmapSource.BeginInit();
            // OnLoad reads the whole file during EndInit instead of keeping it open afterwards.
            BitmapSource.CacheOption = BitmapCacheOption.OnLoad;
            BitmapSource.UriCachePolicy = new RequestCachePolicy(System.Net.Cache.RequestCacheLevel.BypassCache);
            BitmapSource.UriSource = new Uri(Arquivo);
            BitmapSource.CreateOptions = BitmapCreateOptions.IgnoreImageCache;
            
            Controle.Source = BitmapSource;
            
            BitmapSource.EndInit();
        }
    }
}
