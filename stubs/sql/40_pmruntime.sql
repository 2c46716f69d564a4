-- Process runtime stand-in (PMClient): scheduled events per module, kind and key; param holds the event's data.
CREATE TABLE T_PM_EVENTS (
  event_id serial PRIMARY KEY,
  modul varchar(250) NOT NULL,
  art varchar(250) NOT NULL,
  event_key varchar(250) NOT NULL DEFAULT '',
  param text,
  user_id integer,
  created timestamp NOT NULL DEFAULT now(),
  aborted timestamp
);
