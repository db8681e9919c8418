using System.Windows;

namespace AppRestarter
{
    /// <summary>
    /// Empty; the startup window comes from StartupUri in App.xaml.
    /// </summary>
    public partial class App : Application
    {
    }
}
