// Namespaces the print and data classes import that hold nothing the build needs.
namespace FireFormCode { }
namespace FireForm_Code { }
namespace FireFormValidations { }
namespace FireFormDatabase { }
namespace FireFormFormPrinter { }
namespace PDFFill { }
namespace PrintServices { }
namespace XFAWriter { }
namespace AcroPDFLib4.Classes { }
namespace Forms2020 { }
