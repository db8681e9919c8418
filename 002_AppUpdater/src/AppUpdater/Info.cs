/*
 * Builds the shared folder that holds update packages and logs.
 */
using System;

namespace AppUpdater
{
    public static class Info
    {
        public static string updatesFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + @"\AppUpdater_9b6e7ae5\";
    }
}
