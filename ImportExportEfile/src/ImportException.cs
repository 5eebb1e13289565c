/*
 * Holds one validation message for an imported row, naming the type and property it concerns; its
 * values are set only by the constructor.
 */
namespace ImportExport.Efile
{
   public class ImportException
   {
      public string TypeName { get; private set; }
      public string PropertyName { get; private set; }
      public string Message { get; private set; }

      public ImportException(string typeName, string propertyName, string message)
      {
         TypeName = typeName;
         PropertyName = propertyName;
         Message = message;
      }
   }
}
