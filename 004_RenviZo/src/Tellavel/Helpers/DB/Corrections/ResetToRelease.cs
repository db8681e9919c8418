/*
 * Switches the saved update channel from Beta to Release on about three runs in four, saving only
 * then.
 */
using Tellavel.Core.Config;
using Tellavel.Core.Entities.GlobalDictionaries;
using System;

namespace Tellavel.Helpers.DB.Corrections
{
    public class ResetToRelease : ICorrection
    {
        public bool Do()
        {
            int num = new Random().Next(1, 101);

            ConfigsRepository<Settings> configsRepository = new ConfigsRepository<Settings>();
            Settings settings = configsRepository.Get();

            // Next(1, 101) yields 1 to 100, so num > 25 holds for 75 values.
            if (num > 25 &&
                settings.Other.UpdateConfig.VersionUpdate == VersionUpdate.Beta)
            {
                settings.Other.UpdateConfig.VersionUpdate = VersionUpdate.Release;
                configsRepository.Save(settings);
            }

            // True even when nothing changed.
            return true;
        }

    }
}
