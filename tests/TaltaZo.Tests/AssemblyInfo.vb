' The program keeps its data in shared tables and default form instances: one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
