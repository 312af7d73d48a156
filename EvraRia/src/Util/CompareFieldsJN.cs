/*
 * Checks whether two objects, possibly of different types, hold equal values in every instance
 * field they share by name.
 */
using System.Reflection;


namespace EvraRia.Util {
    public class CompareFieldsJN {

        public static bool compareFields(object from, object to) {

            // Private fields declared in base classes are not returned by GetFields, so they are
            // not compared.
            FieldInfo[] fieldsFrom = from.GetType().GetFields(BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public);
            FieldInfo[] fieldsTo = to.GetType().GetFields(BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public);

            for (int i = 0; i < fieldsTo.Length; i++) {

                int index = i;
                FieldInfo fieldFrom = findField(fieldsFrom, fieldsTo[index].Name);
                // Fields present on only one side are skipped; example: from {a=1,b=2} and to
                // {a=1,c=5} compare only a and give true.
                if (fieldFrom != null) {

                    object valueFrom = fieldFrom.GetValue(from);
                    object valueTo = fieldsTo[i].GetValue(to);

                    // The static object.Equals treats two nulls as equal and otherwise calls the
                    // first value's Equals.
                    if (!Equals(valueFrom, valueTo)) {
                        return false;
                    }
                }
            }
            return true;
        }

        private static FieldInfo findField(FieldInfo[] fieldInfos, string searchstring) {

            FieldInfo result = null;
            foreach (FieldInfo field in fieldInfos) {
                if (field.Name == searchstring) {
                    result = field;
                    break;
                }
            }

            return result;

        }
    }
}
