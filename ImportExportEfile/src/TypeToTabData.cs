using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;

namespace ImportExport.Efile
{
    /// <summary>
    /// Builds a tab from a record type: one column per public property. Attributes are matched by
    /// type name only, as the importer does, so any attribute class with these names works.
    /// </summary>
    public static class TypeToTabData
    {
        public static TabData Extract(Type type)
        {
            // The tab is named by the type's FormType attribute, else by the type name.
            var tab = new TabData { DisplayName = (string)FindAttribute(type.CustomAttributes, "FormTypeAttribute")?.ConstructorArguments[0].Value ?? type.Name };
            foreach (PropertyInfo prop in type.GetProperties())
            {
                var maxLength = FindAttribute(prop.CustomAttributes, "MaxLengthAttribute");
                var defaultValue = FindAttribute(prop.CustomAttributes, "DefaultValueAttribute");
                var col = new ColumnInfo
                {
                    Name = prop.Name,
                    DisplayName = prop.Name.Replace("_", " ").Trim(),
                    ExampleData = defaultValue?.ConstructorArguments[0].Value?.ToString() ?? string.Empty,
                    Required = FindAttribute(prop.CustomAttributes, "RequiredAttribute") != null,
                    DataType = prop.PropertyType,
                    ReadOnly = !prop.CanWrite,
                    IsEnum = prop.PropertyType.IsEnum,
                    MaxLength = maxLength == null ? 0 : (int)maxLength.ConstructorArguments[0].Value,
                    ForceUppercase = FindAttribute(prop.CustomAttributes, "ForceUppercaseAttribute") != null
                };
                if (col.IsEnum)
                {
                    col.EnumerationValues.AddRange(Enum.GetNames(prop.PropertyType));
                }
                tab.Columns.Add(col);
            }
            return tab;
        }

        private static CustomAttributeData FindAttribute(IEnumerable<CustomAttributeData> attributes, string name)
        {
            return attributes.FirstOrDefault(a => a.AttributeType.Name.Equals(name));
        }
    }
}
