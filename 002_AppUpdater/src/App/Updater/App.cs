using System.Windows;

namespace App.Updater
{
    public class App : Application
    {
    }
}
