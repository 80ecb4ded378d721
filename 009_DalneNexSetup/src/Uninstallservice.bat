net stop DalneNexScheduler
sc delete DalneNexScheduler
