// Lists, for each print class of the built library, "class<TAB>RESOURCE_NAME<TAB>FORMS_PER_PAGE<TAB>interface<TAB>fields"
// (the fields its data class's ToFieldData gives), as input for make_templates.py.
// Run from the build output folder: csharp dump_fields.cs > fields.tsv
using System.Reflection;
var asm = Assembly.LoadFrom("LanviLor.Forms2020.dll");
foreach (var t in asm.GetTypes().Where(t => t.GetField("RESOURCE_NAME") != null)) {
  var rn = (string)t.GetField("RESOURCE_NAME").GetValue(null);
  var fpp = t.GetField("FORMS_PER_PAGE") != null ? Convert.ToInt32(t.GetField("FORMS_PER_PAGE").GetValue(null)) : -1;
  var m = t.GetMethod("ExtractOperableItems");
  var iface = m.ReturnType.GetGenericArguments()[0];
  var impl = asm.GetTypes().FirstOrDefault(c => c.IsClass && iface.IsAssignableFrom(c) && c.GetMethod("ToFieldData") != null);
  var names = impl == null ? "" : string.Join(",", ((IEnumerable)impl.GetMethod("ToFieldData").Invoke(Activator.CreateInstance(impl), null)).Cast<object>().Select(f => (string)f.GetType().GetProperty("Name").GetValue(f)));
  Console.WriteLine(t.Name + "\t" + rn + "\t" + fpp + "\t" + iface.Name + "\t" + names);
}
