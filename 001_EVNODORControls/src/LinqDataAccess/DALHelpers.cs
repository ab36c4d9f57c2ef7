using System.Data.Objects;

namespace LinqDataAccess
{
    public static class DALHelpers
    {
        /// <summary>
        /// True when the context does not track the entity yet, so AddObject may add it. An entity
        /// already tracked (loaded for editing, or added before) must not be added again: AddObject
        /// would throw, and SaveChanges saves its changes anyway.
        /// </summary>
        public static bool CanAdd(ObjectContext db, object entity)
        {
            ObjectStateEntry entry;
            return !db.ObjectStateManager.TryGetObjectStateEntry(entity, out entry);
        }
    }
}
