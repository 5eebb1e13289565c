using System;

namespace FireFormInterfaces
{
    /// <summary>The IRS form a print, data or database class serves, such as "1099-MISC".</summary>
    [AttributeUsage(AttributeTargets.Class)]
    public class FormTypeAttribute : Attribute
    {
        public FormTypeAttribute(string formType) { FormType = formType; }
        public string FormType { get; }
    }

    /// <summary>The tax year a class serves.</summary>
    [AttributeUsage(AttributeTargets.Class)]
    public class FormYearAttribute : Attribute
    {
        public FormYearAttribute(int year) { Year = year; }
        public int Year { get; }
    }

    /// <summary>Marks a print class and names the template file it was drawn from.</summary>
    [AttributeUsage(AttributeTargets.Class)]
    public class PrintAttribute : Attribute
    {
        public PrintAttribute(string templateFileName) { TemplateFileName = templateFileName; }
        public string TemplateFileName { get; }
    }

    /// <summary>Marks a form data class.</summary>
    [AttributeUsage(AttributeTargets.Class)]
    public class DataObjectAttribute : Attribute
    {
    }

    /// <summary>Marks a form interface whose records share one tab of an e-file workbook (ImportExport.Efile reads it by name).</summary>
    [AttributeUsage(AttributeTargets.Interface)]
    public class DataInterfaceAttribute : Attribute
    {
    }

    /// <summary>Names the database operations class of a form data class.</summary>
    [AttributeUsage(AttributeTargets.Class)]
    public class DataOperationClassAttribute : Attribute
    {
        public DataOperationClassAttribute(Type operationClass) { OperationClass = operationClass; }
        public Type OperationClass { get; }
    }

    /// <summary>Marks a database operations class.</summary>
    [AttributeUsage(AttributeTargets.Class)]
    public class DataOperationsAttribute : Attribute
    {
    }
}
