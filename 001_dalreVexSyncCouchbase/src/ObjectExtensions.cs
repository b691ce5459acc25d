/*
 * Reflection and JSON helpers that turn an object's public fields into a dictionary for storage
 * and back, and read nested stored values into plain dictionaries.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using Newtonsoft.Json.Linq;

namespace dalreVex.Sync.Couchbase
{
    public static class ObjectExtensions
    {
        /// <summary>
        /// Matches each key to a public field of T by exact, case-sensitive name; keys without a
        /// field are skipped, and a value whose type doesn't fit the field makes SetValue throw.
        /// </summary>
        public static T ToObjectFields<T>(this IDictionary<string, object> source) where T : class, new()
        {
            T someObject = new T();
            Type someObjectType = someObject.GetType();

            foreach (var item in source)
            {
                FieldInfo property = someObjectType.GetField(item.Key);
                if (property != null)
                    property.SetValue(someObject, item.Value);
            }

            return someObject;
        }

        /// <summary>
        /// Reads fields only, not properties; DeclaredOnly leaves out inherited fields, so a
        /// derived object's base-class fields are not stored.
        /// </summary>
        public static IDictionary<string, object> FieldsAsDictionary(this object source, BindingFlags bindingAttr = BindingFlags.DeclaredOnly | BindingFlags.Public | BindingFlags.Instance)
        {
            return source.GetType().GetFields(bindingAttr).ToDictionary
            (
                fieldInfo => fieldInfo.Name,
                fieldInfo => fieldInfo.GetValue(source)
            );
        }

        /// <summary>
        /// A stored sub-document as a dictionary, whether the store hands it out as a JObject or as a
        /// dictionary; anything else gives an empty one.
        /// </summary>
        public static Dictionary<string, object> GetDictionaryFromJObjectOrDictionary(this object source)
        {
            if (source is JObject jObject)
                return jObject.ToObject<Dictionary<string, object>>();
            // Copied, so changes to the result don't reach the source dictionary.
            if (source is IDictionary<string, object> dictionary)
                return new Dictionary<string, object>(dictionary);
            // Keys become strings through ToString; two keys with the same string form make
            // ToDictionary throw.
            if (source is IDictionary plain)
                return plain.Keys.Cast<object>().ToDictionary(k => k.ToString(), k => plain[k]);
            return new Dictionary<string, object>();
        }

        public static bool IsGenericList(this object o)
        {
            Type oType = o.GetType();
            // True only for an exact List<T>, not a subclass or another IList<T>; a null o throws
            // from GetType.
            return (oType.IsGenericType && (oType.GetGenericTypeDefinition() == typeof(List<>)));
        }

        public static bool IsGenericDictionary(this object o)
        {
            Type oType = o.GetType();
            return (oType.IsGenericType && (oType.GetGenericTypeDefinition() == typeof(Dictionary<,>)));
        }
    }
}
