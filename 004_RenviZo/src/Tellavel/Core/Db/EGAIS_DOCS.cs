/*
 * Maps one row of the EGAIS_DOCS table through LinqToDB attributes; EgaisDocsRepository reads
 * these rows, casts TYPE, DIRECTION and STATUS to enums and decodes DATA_BLOB as UTF-8 text.
 */
using System;
using LinqToDB.Mapping;

namespace Tellavel.Core.Db
{
    [Serializable]
    public class EGAIS_DOCS : DbTable
    {
        [PrimaryKey, NotNull]
        [Column("UID", Length = 36, DataType = LinqToDB.DataType.VarChar)]
        public Guid UID { get; set; }

        [NotNull]
        [Column("PARENT_UID", Length = 36, DataType = LinqToDB.DataType.VarChar)]
        public Guid PARENT_UID { get; set; }

        [NotNull]
        [Column]
        public int TYPE { get; set; }

        [NotNull]
        [Column]
        public int DIRECTION { get; set; }

        [NotNull]
        [Column]
        public DateTime DATE_TIME { get; set; }

        [NotNull]
        [Column]
        public int STATUS { get; set; }

        [NotNull]
        [Column(DataType = LinqToDB.DataType.Blob)]
        public byte[] DATA_BLOB { get; set; }

        [NotNull]
        [Column]
        public bool IS_DELETED { get; set; }
    }
}
