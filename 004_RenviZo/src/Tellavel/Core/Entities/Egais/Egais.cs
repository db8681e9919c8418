/*
 * Loads EGAIS document rows and turns each into an EgaisDoc. GetActiveItems builds a query that
 * leaves out rows marked deleted and passes it to GetByQuery. GetByQuery loads the rows into
 * memory and maps them, casting the integer codes to enums without range checks and splitting the
 * blob into text lines.
 */
using Tellavel.Core.Db;
using Tellavel.Core.ViewNavigation;
using LinqToDB.Data;
using System;
using System.Collections.Generic;
using System.Linq;

namespace Tellavel.Core.Entities.Egais
{
    
    public class EgaisDocsRepository : IEntityRepository<EgaisDoc, EGAIS_DOCS>
    {
        public List<EgaisDoc> GetActiveItems()
        {
            using (var dbLocal = Data.GetDataBase())
            {
                return GetByQuery(
                    dbLocal.GetTable<EGAIS_DOCS>().Where(x => x.IS_DELETED == false)
                );
            }
        }

        public List<EgaisDoc> GetByQuery(IQueryable<EGAIS_DOCS> query)
        {
            using (var dbLocal = Data.GetDataBase())
            {
                // A null query reads every row, deleted ones included; a query passed in runs on
                // the connection that built it, not on this one.
                if (query == null)
                {
                    query = dbLocal.GetTable<EGAIS_DOCS>();
                }

                var items = query.ToList().Select(s => new EgaisDoc
                {
                    Uid = s.UID,
                    IsDeleted = s.IS_DELETED,
                    Type = (TypeEgaisTTN)s.TYPE,
                    DateTime = s.DATE_TIME,
                    Direction = (DirectionEgaisTTN)s.DIRECTION,
                    ParentUid = s.PARENT_UID,
                    StatusAccepted = (StatusEgaisTTN)s.STATUS,
                    Data = (System.Text.Encoding.UTF8.GetString(s.DATA_BLOB)).Split('\n').ToList()
                }).ToList();

                return items;
            }
        }
    }

    public class EgaisDoc : Entity
    {
        public Guid ParentUid { get; set; }
        public StatusEgaisTTN StatusAccepted { get; set; }
        public TypeEgaisTTN Type { get; set; }
        public DirectionEgaisTTN Direction { get; set; }
        [System.ComponentModel.DataAnnotations.Required]
        public System.DateTime DateTime { get; set; } = System.DateTime.Now;
        public List<string> Data { get; set; } = new List<string>();
    }
}
