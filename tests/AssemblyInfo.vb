' The program's default instances belong to the thread that made them: every test runs on one.
<Assembly: NUnit.Framework.LevelOfParallelism(1)>
<Assembly: NUnit.Framework.NonParallelizable>
