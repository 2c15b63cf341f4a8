' The program's forms and option store are shared default instances: run the tests one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
