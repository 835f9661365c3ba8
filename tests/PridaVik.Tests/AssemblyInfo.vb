' The tests share one MariaDB server, the working folder's connection files and WinForms.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
