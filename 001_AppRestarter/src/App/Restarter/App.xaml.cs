using System.Windows;

namespace App.Restarter
{
    /// <summary>
    /// Empty; the startup window comes from StartupUri in App.xaml.
    /// </summary>
    public class App : Application
    {
    }
}
