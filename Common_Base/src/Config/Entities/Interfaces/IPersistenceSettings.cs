/*
 * Getter/setter contract for persistence: a ClassReference for the provider, a PersistenceTarget
 * value and a file name string.
 */
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using System;

namespace Common_Base.Config.Entities.Interfaces {
    public interface IPersistenceSettings {
        void setPersistenceProvider(ClassReference value);

        ClassReference getPersistenceProvider();

        void setPersistenceTarget(PersistenceTarget value);

        PersistenceTarget getPersistenceTarget();

        /// <summary>
        /// File name stored as a plain string, next to the target kind.
        /// </summary>
        void setFileName(String value);

        String getFileName();
    }
}
